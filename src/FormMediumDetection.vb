''' <summary>
''' Edits a page's medium-detection settings: an on/off flag, a selected index from 0 to 2, and
''' three page paths for desktop, mobile and iPad. The constructor binds the page and its kernel,
''' and the first activation copies the page's stored values into the controls. The OK button or the
''' Enter key records an undo step, blanks the path that matches the selected index, and writes all
''' values back to the page. The m_blnInitDone flag limits loading to one run and mutes the checkbox
''' and combo handlers until loading ends.
''' </summary>
Public Class FormMediumDetection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While this is False, the checkbox and combo handlers return at once. It also stops later
    ''' activations, such as the return from a page chooser, from reloading and overwriting edited
    ''' paths.
    ''' </summary>
    Dim m_blnInitDone As Boolean = False

    Public m_page As LMHypPageWRP9.CLMPage = Nothing
    Public m_kernel As LMHypKernelWrp9.CLMKernel = Nothing

    Public Sub New(ByVal pg As LMHypPageWRP9.CLMPage)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_page = pg
        ' m_kernel is passed here to be filled. LMInitControls, the page choosers and the undo
        ' call in ButOk_Click all use it.
        m_page.GetKernel(m_kernel)

        LMWebCreatorKernelRes9.VBHelpers.LMInitControls(Me.Controls, m_kernel)

    End Sub

    ''' <summary>
    ''' This runs on every activation, including each time a child dialog closes, but it loads
    ''' values only on the first run.
    ''' </summary>
    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        Dim lngNumDes As Integer
        Dim blnMediumDetection As Boolean
        Dim strDesktop As String
        Dim strIPad As String
        Dim strMobile As String

        If m_blnInitDone Then
            Exit Sub
        End If

        m_page.GetKernel(m_kernel)
        ' The outputs come back in the order index, desktop, mobile, iPad, flag, which differs
        ' from the order of the text boxes below.
        m_page.GetMediumDetection(lngNumDes, strDesktop, strMobile, strIPad, blnMediumDetection)

        CheckMediumDetection.Checked = blnMediumDetection
        ' This sets only the starting state. After loading, CheckMediumDetection_CheckedChanged
        ' keeps the panel in step with the checkbox.
        PanelMedimDetection.Enabled = blnMediumDetection
        LmPathBoxDesktop.Text = strDesktop
        LmPathBoxMobile.Text = strMobile
        LmPathBoxiPad.Text = strIPad
        ' Setting SelectedIndex raises SelectedIndexChanged, but that handler exits because the
        ' flag is still False. So only the matching panel is disabled here. For example, lngNumDes
        ' = 1 disables only PanelMobile.
        ComboDeseignFor.SelectedIndex = lngNumDes
        Select Case lngNumDes

            Case 0
                PanelDesktop.Enabled = False
            Case 1
                PanelMobile.Enabled = False
            Case 2
                PaneliPad.Enabled = False
        End Select

        ' This is set last so that events raised while the controls were being filled are ignored.
        m_blnInitDone = True


    End Sub

    Private Sub ButOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOk.Click

        ' The undo entry is pushed before the page is changed, so the old settings can be
        ' restored.
        m_kernel.PushUndoModifyObject(m_page, False)

        ' The path for the selected index is saved as empty whatever its box held. For example,
        ' with index 2 the iPad path is stored as "".
        Select Case ComboDeseignFor.SelectedIndex
            Case 0
                LmPathBoxDesktop.Text = ""
            Case 1
                LmPathBoxMobile.Text = ""
            Case 2
                LmPathBoxiPad.Text = ""
        End Select

        m_page.SetMediumDetection(ComboDeseignFor.SelectedIndex, LmPathBoxDesktop.Text, LmPathBoxMobile.Text, LmPathBoxiPad.Text, CheckMediumDetection.Checked)

        Me.DialogResult = DialogResult.OK
        Me.Close()


    End Sub

    ''' <summary>
    ''' Escape closes with Cancel and writes nothing to the page. Enter runs the same path as OK, so
    ''' pressing Enter anywhere in the dialog saves.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean

        If keyData = Keys.Escape Then

            Me.DialogResult = DialogResult.Cancel
            Me.Close()

            Return True                                         'Handled here: the key goes no further.

        End If

        If keyData = Keys.Enter Then

            'Run the OK button's procedure
            Call ButOk_Click(Nothing, Nothing)

            Return True                                         'Handled here: the key goes no further.

        End If

        Return MyBase.ProcessDialogKey(keyData)                 'Call the base class's method.

    End Function


    Private Sub butSelectPageDesktop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectPageDesktop.Click

        Dim F As LMWebCreatorKernelRes9.FormPageChooser

        ' A new chooser opens with the current path preselected. The box changes only if the
        ' chooser returns OK, so a cancelled chooser keeps the old path.
        F = New LMWebCreatorKernelRes9.FormPageChooser(m_kernel)
        F.PageName = Me.LmPathBoxDesktop.Text

        F.ShowDialog(Me)
        If F.DialogResult = DialogResult.OK Then
            Me.LmPathBoxDesktop.Text = F.PageName
        End If

    End Sub

    Private Sub butDelPageDesktop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDelPageDesktop.Click
        LmPathBoxDesktop.Text = ""
    End Sub

    ''' <summary>
    ''' The delete button is enabled only when there is a path to clear. The handler also fires when
    ''' OnActivated fills the box, so the button's first state follows the loaded value.
    ''' </summary>
    Private Sub LmPathBoxDesktop_TextChanged() Handles LmPathBoxDesktop.TextChanged
        If LmPathBoxDesktop.Text = "" Then
            butDelPageDesktop.Enabled = False
        Else
            butDelPageDesktop.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This is the same choose-and-keep pattern as the desktop chooser, applied to the mobile box.
    ''' </summary>
    Private Sub butSelectPageMobile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectPageMobile.Click

        Dim F As LMWebCreatorKernelRes9.FormPageChooser

        F = New LMWebCreatorKernelRes9.FormPageChooser(m_kernel)
        F.PageName = Me.LmPathBoxMobile.Text

        F.ShowDialog(Me)
        If F.DialogResult = DialogResult.OK Then
            Me.LmPathBoxMobile.Text = F.PageName
        End If
    End Sub

    Private Sub butDelPageMobile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDelPageMobile.Click
        LmPathBoxMobile.Text = ""
    End Sub

    Private Sub LmPathBoxMobile_TextChanged() Handles LmPathBoxMobile.TextChanged
        If LmPathBoxMobile.Text = "" Then
            butDelPageMobile.Enabled = False
        Else
            butDelPageMobile.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This is the same pattern again, applied to the iPad box.
    ''' </summary>
    Private Sub butSelectPageiPad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectPageiPad.Click

        Dim F As LMWebCreatorKernelRes9.FormPageChooser

        F = New LMWebCreatorKernelRes9.FormPageChooser(m_kernel)
        F.PageName = Me.LmPathBoxiPad.Text

        F.ShowDialog(Me)
        If F.DialogResult = DialogResult.OK Then
            Me.LmPathBoxiPad.Text = F.PageName
        End If

    End Sub

    Private Sub butDelPageiPad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDelPageiPad.Click
        LmPathBoxiPad.Text = ""
    End Sub

    Private Sub LmPathBoxiPad_TextChanged() Handles LmPathBoxiPad.TextChanged
        If LmPathBoxiPad.Text = "" Then
            butDelPageiPad.Enabled = False
        Else
            butDelPageiPad.Enabled = True
        End If
    End Sub

    Private Sub CheckMediumDetection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMediumDetection.CheckedChanged
        If Not (m_blnInitDone) Then
            Exit Sub
        End If
        PanelMedimDetection.Enabled = CheckMediumDetection.Checked
    End Sub

    Private Sub ComboDeseignFor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDeseignFor.SelectedIndexChanged
        If Not (m_blnInitDone) Then
            Exit Sub

        End If
        ' Exactly one panel is disabled and, unlike in OnActivated, the other two are re-enabled.
        ' An index of -1 matches no case and leaves the panels as they are.
        Select Case ComboDeseignFor.SelectedIndex
            Case 0
                PanelDesktop.Enabled = False
                PanelMobile.Enabled = True
                PaneliPad.Enabled = True
            Case 1
                PanelDesktop.Enabled = True
                PanelMobile.Enabled = False
                PaneliPad.Enabled = True
            Case 2
                PanelDesktop.Enabled = True
                PanelMobile.Enabled = True
                PaneliPad.Enabled = False
        End Select


    End Sub
End Class
