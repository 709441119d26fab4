' Stand-ins for the host program's dialog helpers: its page chooser and the set-up of a dialog's
' controls (LMWebCreatorKernelRes9), and its page path box (LMUtilRes9).
Imports LMHypKernelWrp9

Namespace LMWebCreatorKernelRes9

    ''' <summary>
    ''' Lists the pages of the kernel's site with the one named in PageName selected; OK gives the
    ''' chosen page's name in PageName, Cancel leaves it as it was.
    ''' </summary>
    Public Class FormPageChooser
        Inherits Form

        Private ReadOnly m_list As New ListBox With {.Dock = DockStyle.Fill}

        Public Property PageName As String

        Public Sub New(ByVal kernel As CLMKernel)
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
            Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Bottom}
            Controls.AddRange(New Control() {m_list, ok, cancel})
            AcceptButton = ok
            CancelButton = cancel
            Text = "Choose a page"
            StartPosition = FormStartPosition.CenterParent
            For Each page In kernel.Pages
                m_list.Items.Add(page.objectname)
            Next
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            m_list.SelectedItem = PageName
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            If DialogResult = DialogResult.OK AndAlso m_list.SelectedItem IsNot Nothing Then PageName = m_list.SelectedItem
            MyBase.OnFormClosed(e)
        End Sub

    End Class

    Public Module VBHelpers

        ''' <summary>
        ''' The host sets up a dialog's controls to its own look here; the stand-in leaves them as
        ''' the designer made them.
        ''' </summary>
        Public Sub LMInitControls(ByVal controls As Control.ControlCollection, ByVal kernel As CLMKernel)
        End Sub

    End Module

End Namespace

Namespace LMUtilRes9

    ''' <summary>A text box that holds a page's path.</summary>
    Public Class LMPathBox
        Inherits TextBox
    End Class

End Namespace
