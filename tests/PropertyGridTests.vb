Imports LMHypKernelWrp9
Imports LMHypPageWRP9

' Windows Forms under Mono wants one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>NETComClass joined to a page and a real PropertyGrid as the host joins them.</summary>
Public Class PropertyGridTests

    ''' <summary>
    ''' Under xUnit each test gets a fresh instance, so the kernel, its one page and the grid start
    ''' clean, and kernel.Calls holds only that test's calls.
    ''' </summary>
    Private ReadOnly kernel As New CLMKernel()
    ''' <summary>
    ''' The page name "index" is the first argument of every undo entry the tests expect.
    ''' </summary>
    Private ReadOnly page As CLMPage = kernel.AddPage("index")
    Private ReadOnly grid As New PropertyGrid()

    ''' <summary>Shows the page in the grid through NETComClass and gives the grid's entries by name.</summary>
    Private Function Entries() As Dictionary(Of String, GridItem)
        Dim settings As New NETComClass()
        settings.SetObject(page)
        ' SetObject runs before Init, so the wrapper already holds the page when it is placed in
        ' the grid.
        settings.Init(kernel, grid)
        Dim root = grid.SelectedGridItem
        ' Climbs from the selected entry to the root, whose children are categories whose children
        ' are the settings; ToDictionary would throw if two settings shared a name.
        While root.Parent IsNot Nothing
            root = root.Parent
        End While
        Return (From category In root.GridItems.Cast(Of GridItem)()
                From item In category.GridItems.Cast(Of GridItem)()
                Select item).ToDictionary(Function(item) item.PropertyDescriptor.Name)
    End Function

    ''' <summary>Enters text into an entry as the grid does: through the entry's converter.</summary>
    Private Sub Edit(ByVal entry As GridItem, ByVal text As String)
        ' The value goes to grid.SelectedObject, the NETComClass wrapper, not to the page; text
        ' the converter cannot parse throws before SetValue runs.
        entry.PropertyDescriptor.SetValue(grid.SelectedObject, entry.PropertyDescriptor.Converter.ConvertFromString(text))
    End Sub

    <Fact>
    Public Sub GridListsTheBrowsableSettingsUnderTheOptionsText()
        page.PublishOnInternet = False
        Dim items = Entries()

        Assert.Equal({"AutoHeight", "Height", "MinHeight", "Name", "Padding", "Padding_Bottom", "Padding_Left", "Padding_Right", "Padding_Top", "Width"}, items.Keys.OrderBy(Function(name) name))
        Assert.All(items.Values, Sub(item) Assert.IsType(Of ObjectPropertyDescriptor)(item.PropertyDescriptor))
        Assert.All(items.Values.Where(Function(item) item.Label <> "Name"), Sub(item) Assert.Equal("Options", item.Parent.Label))
        Assert.True(items("Name").PropertyDescriptor.IsReadOnly)
        Assert.False(items("MinHeight").PropertyDescriptor.IsReadOnly)
        ' The page's flag is already on the wrapper once Init has run.
        Assert.False(CType(grid.SelectedObject, NETComClass).PublishOnInternet)
    End Sub

    <Fact>
    Public Sub AutoHeightAndMinHeightLandWithUndoAndPlaceTheFloatingBoxes()
        page.min_height = 50
        Dim items = Entries()

        Edit(items("AutoHeight"), "True")
        Edit(items("MinHeight"), "120")
        ' The failed edit adds nothing to kernel.Calls, as the exact list below shows.
        Assert.ThrowsAny(Of Exception)(Sub() Edit(items("MinHeight"), "tall"))

        Assert.True(page.AutoHeight)
        Assert.Equal(120, page.min_height)
        ' Each undo entry carries the old value (False, then 50), and each change is followed by
        ' PlaceFloatingBoxs.
        Assert.Equal({"PushUndoPropertyBoolean(index, autoheight, False, True)", "PlaceFloatingBoxs()",
                      "PushUndoPropertyLong(index, min_height, 50, True)", "PlaceFloatingBoxs()"}, kernel.Calls)
    End Sub

    <Fact>
    Public Sub WidthAndHeightStoreTheTypedFullSizeLessThePaddings()
        page.W = 100
        page.H = 80
        page.Padding_Left = 5
        page.Padding_Right = 7
        page.Padding_Top = 2
        page.Padding_Bottom = 3
        Dim items = Entries()

        Edit(items("Width"), "200")
        Edit(items("Height"), "50")
        Assert.ThrowsAny(Of Exception)(Sub() Edit(items("Width"), "wide"))
        Assert.ThrowsAny(Of Exception)(Sub() Edit(items("Height"), "high"))

        ' The typed size is the full size: 200 less left 5 and right 7 gives 188, and 50 less top
        ' 2 and bottom 3 gives 45, while the grid shows the typed values back.
        Assert.Equal(188, page.W)
        Assert.Equal(45, page.H)
        Assert.Equal("200", items("Width").Value)
        Assert.Equal("50", items("Height").Value)
        ' The mark begin is logged once, ahead of the width entry only.
        Assert.Equal({"UndoPropertyMarkBegin(True)", "PushUndoPropertyLong(index, W, 100, True)", "ReflectSizeChange(index)", "RegenerateObjects()",
                      "PushUndoPropertyLong(index, H, 80, True)", "ReflectSizeChange(index)", "RegenerateObjects()"}, kernel.Calls)
    End Sub

    <Fact>
    Public Sub PaddingsLandOnThePageWithTheirUndoEntries()
        Dim names = {"Padding", "Padding_Left", "Padding_Top", "Padding_Right", "Padding_Bottom"}
        page.Padding_Top = 4
        Dim items = Entries()

        For Each name In names
            Edit(items(name), "6")
        Next

        Assert.Equal({6, 6, 6, 6, 6}, {page.Padding, page.Padding_Left, page.Padding_Top, page.Padding_Right, page.Padding_Bottom})
        ' The old value is 4 for Padding_Top, set above, and 0 for the others; each padding edit
        ' logs RegenerateObjects rather than PlaceFloatingBoxs.
        Assert.Equal(names.SelectMany(Function(name) {"PushUndoPropertyLong(index, " & name.ToLower() & ", " & If(name = "Padding_Top", 4, 0) & ", True)", "RegenerateObjects()"}), kernel.Calls)
    End Sub

End Class
