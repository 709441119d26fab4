' Does the host program's part, and no more: it makes the stand-in kernel with a site of a few pages,
' shows the first page's settings in a property grid through the plug-in's NETComClass, and opens
' the plug-in's FormMediumDetection for that page from a button.
Imports LMHypKernelWrp9
Imports LMWebCreatorPageRes9

Module Program

    Sub Main()
        Dim kernel As New CLMKernel()
        Dim page = kernel.AddPage("index")
        kernel.AddPage("contact")
        kernel.AddPage("index-mobile")
        kernel.AddPage("index-ipad")
        page.W = 760
        page.H = 540

        Dim window As New Form With {.Text = "Page settings: " & page.objectname, .ClientSize = New Size(400, 480)}
        Dim grid As New PropertyGrid With {.Dock = DockStyle.Fill}
        Dim button As New Button With {.Text = "Medium detection...", .Dock = DockStyle.Bottom, .Height = 32}
        window.Controls.Add(grid)
        window.Controls.Add(button)

        ' The host creates the plug-in's COM class by its ProgId, then hands it the page and its grid.
        Dim settings As Object = CreateObject("LMWebCreatorPageRes9.NETComClass")
        settings.SetObject(page)
        settings.Init(kernel, grid)

        AddHandler button.Click, Sub()
                                     Using dialog As New FormMediumDetection(page)
                                         dialog.ShowDialog(window)
                                     End Using
                                 End Sub
        Application.Run(window)
    End Sub

End Module
