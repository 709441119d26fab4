Imports System.Runtime.ExceptionServices
Imports LMHypKernelWrp9
Imports LMHypPageWRP9
Imports LMWebCreatorKernelRes9

''' <summary>
''' FormMediumDetection opened for a page as the host opens it: modal, so that OnActivated runs when
''' the window manager activates it.
''' </summary>
Public Class MediumDetectionTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test starts with empty Calls and
    ''' UndoCopies and three pages. The pages are index, added here because field initializers run
    ''' before the constructor body, then index-mobile and index-ipad.
    ''' </summary>
    Private ReadOnly kernel As New CLMKernel()
    Private ReadOnly page As CLMPage = kernel.AddPage("index")
    ''' <summary>
    ''' This holds the first exception thrown in a timer tick. It is kept here instead of escaping
    ''' the message loop, and Open rethrows it once ShowDialog returns.
    ''' </summary>
    Private failure As Exception

    Public Sub New()
        kernel.AddPage("index-mobile")
        kernel.AddPage("index-ipad")
    End Sub

    ''' <summary>Opens the dialog for the page and runs act on it once it is active.</summary>
    Private Function Open(ByVal act As Action(Of FormMediumDetection)) As DialogResult
        Using dialog As New FormMediumDetection(page)
            ' This must be set up before ShowDialog, which blocks until the dialog closes while
            ' the timer ticks inside its modal loop. Every act must therefore close the dialog,
            ' directly or through a button or key, or ShowDialog never returns.
            WhenActive(act)
            Dim result = dialog.ShowDialog()
            If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
            Return result
        End Using
    End Function

    ''' <summary>Runs act, from inside the modal loop, on the open form of type T once it is active.</summary>
    Private Sub WhenActive(Of T As Form)(ByVal act As Action(Of T))
        ' A Windows Forms timer raises Tick on the UI thread from whichever message loop is
        ' running, here the modal loop of ShowDialog.
        Dim timer As New Timer With {.Interval = 20}
        Dim started = Date.Now
        AddHandler timer.Tick,
            Sub()
                Dim shown = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                ' The timer keeps polling until a T is open and active. After 20 seconds, an open
                ' but inactive T falls through to the timeout below.
                If shown Is Nothing OrElse (Form.ActiveForm IsNot shown AndAlso Date.Now - started < TimeSpan.FromSeconds(20)) Then Return
                ' The timer is disposed before act runs, so it cannot tick again inside a nested
                ' modal loop that act opens, such as the page chooser's.
                timer.Dispose()
                Try
                    If Form.ActiveForm IsNot shown Then Throw New TimeoutException(GetType(T).Name & " was never activated: is a window manager running?")
                    ' ActiveForm asks the X server, which can say so before the form has handled its activation.
                    Application.DoEvents()
                    act(shown)
                Catch e As Exception
                    ' If(failure, e) keeps the earliest failure, so a nested WhenActive cannot
                    ' overwrite it. Closing shown ends its ShowDialog so the failure can surface.
                    failure = If(failure, e)
                    shown.Close()
                End Try
            End Sub
        timer.Start()
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        ' This searches all nested controls, and Single throws when the name is missing or
        ' repeated, so a renamed control fails the test at once.
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    Private Shared Function Enabled(ByVal form As Form, ByVal ParamArray names() As String) As Boolean()
        Return names.Select(Function(name) Find(Of Control)(form, name).Enabled).ToArray()
    End Function

    ''' <summary>A key pressed on the dialog, on the way a key down takes through the form.</summary>
    Private Shared Sub Press(ByVal form As Form, ByVal key As Keys)
        ' &H100 is WM_KEYDOWN. PreProcessMessage sends it through the form's dialog-key handling,
        ' the way a real key press goes before it reaches a control.
        Dim message = Windows.Forms.Message.Create(form.Handle, &H100, New IntPtr(key), IntPtr.Zero)
        form.PreProcessMessage(message)
    End Sub

    Private Shared Function Settings(ByVal page As CLMPage) As String
        Dim designFor As Integer, desktop As String = Nothing, mobile As String = Nothing, iPad As String = Nothing, detection As Boolean
        page.GetMediumDetection(designFor, desktop, mobile, iPad, detection)
        ' For example, 1, "", "", "index-ipad", True gives "1|||index-ipad|True". UndoCopies are
        ' typed CLMObject, but MemberwiseClone keeps the runtime type, so a copy of a page
        ' converts back to CLMPage.
        Return String.Join("|", designFor, desktop, mobile, iPad, detection)
    End Function

    <Fact>
    Public Sub OpensWithThePageSettings()
        ' The page is designed for 1 (mobile). The test expects that device's panel and delete
        ' button to be off, and a delete button to be on only where its path is set, giving True,
        ' False, True for both.
        page.SetMediumDetection(1, "index", "", "index-ipad", True)

        Open(Sub(dialog)
                 Assert.True(Find(Of CheckBox)(dialog, "CheckMediumDetection").Checked)
                 Assert.True(Find(Of Panel)(dialog, "PanelMedimDetection").Enabled)
                 Assert.Equal({"index", "", "index-ipad"}, {"LmPathBoxDesktop", "LmPathBoxMobile", "LmPathBoxiPad"}.Select(Function(name) Find(Of Control)(dialog, name).Text))
                 Assert.Equal(1, Find(Of ComboBox)(dialog, "ComboDeseignFor").SelectedIndex)
                 Assert.Equal({True, False, True}, Enabled(dialog, "PanelDesktop", "PanelMobile", "PaneliPad"))
                 Assert.Equal({True, False, True}, Enabled(dialog, "butDelPageDesktop", "butDelPageMobile", "butDelPageiPad"))
                 dialog.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ChosenPageLandsInItsPathBoxAndDeleteClearsIt()
        page.SetMediumDetection(0, "", "", "", True)

        Open(Sub(dialog)
                 Dim box = Find(Of Control)(dialog, "LmPathBoxMobile")
                 ' The chooser is set up before the click because the select button opens it
                 ' modally, and PerformClick returns only after it closes.
                 Dim chooseThen = Sub(pageName As String, closeWith As Func(Of Form, IButtonControl))
                                      WhenActive(Of FormPageChooser)(Sub(chooser)
                                                                         ' FormPageChooser copies the selection into PageName
                                                                         ' only on OK. The Cancel run therefore leaves the
                                                                         ' box at index-mobile, though index-ipad was
                                                                         ' selected.
                                                                         chooser.Controls.OfType(Of ListBox)().Single().SelectedItem = pageName
                                                                         CType(closeWith(chooser), Button).PerformClick()
                                                                     End Sub)
                                      Find(Of Button)(dialog, "butSelectPageMobile").PerformClick()
                                  End Sub

                 chooseThen("index-mobile", Function(chooser) chooser.AcceptButton)
                 Assert.Equal("index-mobile", box.Text)
                 Assert.True(Find(Of Button)(dialog, "butDelPageMobile").Enabled)
                 chooseThen("index-ipad", Function(chooser) chooser.CancelButton)
                 Assert.Equal("index-mobile", box.Text)
                 Find(Of Button)(dialog, "butDelPageMobile").PerformClick()
                 Assert.Equal("", box.Text)
                 Assert.False(Find(Of Button)(dialog, "butDelPageMobile").Enabled)
                 dialog.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub CheckBoxAndDesignDeviceEnableThePanels()
        page.SetMediumDetection(0, "", "", "", False)

        Open(Sub(dialog)
                 Dim check = Find(Of CheckBox)(dialog, "CheckMediumDetection")
                 Dim panel = Find(Of Panel)(dialog, "PanelMedimDetection")
                 Assert.False(panel.Enabled)
                 check.Checked = True
                 Assert.True(panel.Enabled)
                 Find(Of ComboBox)(dialog, "ComboDeseignFor").SelectedIndex = 2
                 Assert.Equal({True, True, False}, Enabled(dialog, "PanelDesktop", "PanelMobile", "PaneliPad"))
                 check.Checked = False
                 Assert.False(panel.Enabled)
                 dialog.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub OkAndEnterSaveWithAnUndoCopyOfTheEarlierSettings()
        page.SetMediumDetection(0, "", "index-mobile", "", False)

        Dim result = Open(Sub(dialog)
                              Find(Of CheckBox)(dialog, "CheckMediumDetection").Checked = True
                              Find(Of ComboBox)(dialog, "ComboDeseignFor").SelectedIndex = 1
                              Find(Of Control)(dialog, "LmPathBoxiPad").Text = "index-ipad"
                              Find(Of Button)(dialog, "ButOk").PerformClick()
                          End Sub)

        Assert.Equal(DialogResult.OK, result)
        ' The mobile path set earlier is expected to be saved empty, because the page is now
        ' designed for mobile.
        Assert.Equal("1|||index-ipad|True", Settings(page))
        ' One OK makes exactly one undo copy, and that copy holds the settings from before the
        ' dialog changed them.
        Assert.Equal("0||index-mobile||False", Settings(kernel.UndoCopies.Single()))

        ' The second run starts from what the first one saved. Enter must save as OK does, so the
        ' last undo copy is the state after the first OK.
        result = Open(Sub(dialog)
                          Find(Of Control)(dialog, "LmPathBoxDesktop").Text = "index"
                          Press(dialog, Keys.Enter)
                      End Sub)

        Assert.Equal(DialogResult.OK, result)
        Assert.Equal("1|index||index-ipad|True", Settings(page))
        Assert.Equal("1|||index-ipad|True", Settings(kernel.UndoCopies.Last()))
    End Sub

    <Fact>
    Public Sub EscapeAndCancelCloseWithoutAChange()
        page.SetMediumDetection(2, "index", "", "", True)

        For Each close As Action(Of FormMediumDetection) In {Sub(dialog) Press(dialog, Keys.Escape), Sub(dialog) Find(Of Button)(dialog, "ButCancel").PerformClick()}
            Dim result = Open(Sub(dialog)
                                  Find(Of Control)(dialog, "LmPathBoxMobile").Text = "index-mobile"
                                  close(dialog)
                              End Sub)
            Assert.Equal(DialogResult.Cancel, result)
        Next

        Assert.Equal("2|index|||True", Settings(page))
        ' Neither Escape nor Cancel may call the kernel, not even for undo.
        Assert.Empty(kernel.Calls)
    End Sub

End Class
