' Stand-in for the host program's COM kernel (LMHypKernelWrp9.CLMKernel). Layout and rendering are
' not rebuilt: the kernel holds the site's pages and keeps, in order, what each call was given, so
' that a run can see what the host was asked to do.
Namespace LMHypKernelWrp9

    Public Class CLMKernel

        ''' <summary>The site's pages, in their order.</summary>
        Public ReadOnly Pages As New List(Of LMHypPageWRP9.CLMPage)

        ''' <summary>Each call, in order, written as Name(argument, ...).</summary>
        Public ReadOnly Calls As New List(Of String)

        ''' <summary>The copies that PushUndoModifyObject took, in order.</summary>
        Public ReadOnly UndoCopies As New List(Of CLMObject)

        Public Function AddPage(ByVal name As String) As LMHypPageWRP9.CLMPage
            Dim page As New LMHypPageWRP9.CLMPage(Me, name)
            Pages.Add(page)
            Return page
        End Function

        Private Sub Record(ByVal name As String, ByVal ParamArray args() As Object)
            Calls.Add(name & "(" & String.Join(", ", args) & ")")
        End Sub

        Public Sub PushUndoPropertyLong(ByVal objectName As String, ByVal propertyName As String, ByVal oldValue As Integer, ByVal flag As Boolean)
            Record("PushUndoPropertyLong", objectName, propertyName, oldValue, flag)
        End Sub

        Public Sub PushUndoPropertyBoolean(ByVal objectName As String, ByVal propertyName As String, ByVal oldValue As Boolean, ByVal flag As Boolean)
            Record("PushUndoPropertyBoolean", objectName, propertyName, oldValue, flag)
        End Sub

        Public Sub PushUndoModifyObject(ByVal obj As CLMObject, ByVal flag As Boolean)
            UndoCopies.Add(obj.Copy())
            Record("PushUndoModifyObject", obj.objectname, flag)
        End Sub

        Public Sub UndoPropertyMarkBegin(ByVal flag As Boolean)
            Record("UndoPropertyMarkBegin", flag)
        End Sub

        Public Sub PlaceFloatingBoxs()
            Record("PlaceFloatingBoxs")
        End Sub

        Public Sub ReflectSizeChange(ByVal objectName As String)
            Record("ReflectSizeChange", objectName)
        End Sub

        Public Sub RegenerateObjects()
            Record("RegenerateObjects")
        End Sub

    End Class

End Namespace
