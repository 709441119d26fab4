' Exposes an edited page object to a Windows Forms PropertyGrid and turns grid edits into kernel
' calls. SetObject hands the object to the base class, Init binds the kernel and grid, and the
' grid then asks DerivedClassGetProperties or its attribute-filtered twin for descriptors, which
' are built once and cached in globalizedProps. Most inherited properties are hidden with
' Browsable(False) and shadowed as read-only getters over m_object. The editable ones push the old
' value onto the kernel's undo stack before changing the object, then ask the kernel to re-place
' or regenerate objects. ObjectPropertyDescriptor decides per property whether the grid may edit
' it.
Option Strict Off
Option Explicit On

Imports LMHypKernelWrp9
Imports LMHypPageWRP9
Imports LMWebCreatorKernelRes9

''' <summary>
''' The three GUIDs are the class, interface and events identifiers for COM and repeat the ClassId,
''' InterfaceId and EventsId constants below, so a change to one must be made to the other.
''' </summary>
<Microsoft.VisualBasic.ComClass("F03FA227-A365-4C6C-9741-A33F55FFA0AC", "E861BF74-6CF3-4000-B00A-276C310A177D", "87A09140-F729-42E6-B11F-7C068C3701D7")> _
Public Class NETComClass
    Inherits LMWebCreatorKernelRes9.ClassBasePropertiesObject

#Region "COM Registration Function"

    ''' <summary>
    ''' Resolves strings from the "LMWebCreatorPageRes9.strings" resources embedded in this class's
    ''' own assembly.
    ''' </summary>
    Public m_ResMan As System.Resources.ResourceManager

    Public Sub New()
        MyBase.New()
        ' The base constructor has already run here, so nothing it does can use m_ResMan.
        m_ResMan = New System.Resources.ResourceManager("LMWebCreatorPageRes9.strings", Me.GetType().Assembly)

    End Sub

    Public Const ClassId As String = "F03FA227-A365-4C6C-9741-A33F55FFA0AC"
    Public Const InterfaceId As String = "E861BF74-6CF3-4000-B00A-276C310A177D"
    Public Const EventsId As String = "87A09140-F729-42E6-B11F-7C068C3701D7"

#End Region

#Region " Base properties "

    ''' <summary>
    ''' Passes the object to the base class; the getters below cast the base class's m_object to
    ''' ILMObject, so this has to happen before the grid reads any property.
    ''' </summary>
    Public Function SetObject(ByRef obj As Object) As Boolean

        SetObjectBase(obj)

    End Function

#End Region

#Region " Base Properties Grid "

    Public Overrides Sub Init(ByVal _kernel As Object, ByVal _propertygrid As System.Windows.Forms.PropertyGrid)

        MyBase.Init(_kernel, _propertygrid)

    End Sub

    ''' <summary>
    ''' The first call of either this method or DerivedClassGetProperties fills globalizedProps, and
    ''' every later call returns that same cached set whatever attributes it is given.
    ''' </summary>
    Public Overrides Function DerivedClassGetPropertiesParam(ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection

        If globalizedProps Is Nothing Then

            Dim props As System.ComponentModel.PropertyDescriptorCollection
            ' The True argument makes TypeDescriptor skip any custom type descriptor and read the
            ' declared properties by reflection.
            props = System.ComponentModel.TypeDescriptor.GetProperties(Me, attributes, True)

            ' A collection built from Nothing starts empty and still accepts Add.
            globalizedProps = New System.ComponentModel.PropertyDescriptorCollection(Nothing)

            Dim Prop As System.ComponentModel.PropertyDescriptor
            For Each Prop In props
                ' Each descriptor is wrapped together with m_object, so the read-only rules in
                ' ObjectPropertyDescriptor apply to every property shown.
                globalizedProps.Add(New ObjectPropertyDescriptor(Prop, m_object))
            Next

        End If
        Return globalizedProps

    End Function

    ''' <summary>
    ''' Same as the filtered version but without attributes; it shares the cache, so a filter passed
    ''' to the other method earlier still applies here.
    ''' </summary>
    Public Overrides Function DerivedClassGetProperties() As System.ComponentModel.PropertyDescriptorCollection

        If globalizedProps Is Nothing Then

            Dim props As System.ComponentModel.PropertyDescriptorCollection
            props = System.ComponentModel.TypeDescriptor.GetProperties(Me, True)

            globalizedProps = New System.ComponentModel.PropertyDescriptorCollection(Nothing)

            Dim Prop As System.ComponentModel.PropertyDescriptor
            For Each Prop In props
                globalizedProps.Add(New ObjectPropertyDescriptor(Prop, m_object))
            Next

        End If
        Return globalizedProps

    End Function

    ''' <summary>
    ''' Overloads shadows the base member by name, and Browsable(False) keeps it out of the grid
    ''' while the value stays readable.
    ''' </summary>
    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property RollOver() As String
        Get
            Return MyBase.RollOver
        End Get
    End Property

    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property Floating() As String
        Get
            ' The object's Floating number indexes m_ResFloating, so a number outside that array's
            ' bounds throws when the getter runs.
            Return m_ResFloating(CType(m_object, ILMObject).Floating)
        End Get
    End Property

    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property Display() As Boolean
        Get
            ' Only exactly 1 maps to True; 0, 2 or any other number gives False.
            If CType(m_object, ILMObject).Display = 1 Then Return True Else Return False
        End Get
    End Property

    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property Margin() As String
        Get
            Return CType(m_object, ILMObject).Margin
        End Get
    End Property

    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property Margin_Left() As String
        Get
            Return CType(m_object, ILMObject).Margin_Left
        End Get
    End Property

    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property Margin_Top() As String
        Get
            Return CType(m_object, ILMObject).Margin_Top
        End Get
    End Property

    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property Margin_Right() As String
        Get
            Return CType(m_object, ILMObject).Margin_Right
        End Get
    End Property

    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property Margin_Bottom() As String
        Get
            Return CType(m_object, ILMObject).Margin_Bottom
        End Get
    End Property

    ''' <summary>
    ''' The overrides only forward to the base class; they exist to make the padding properties
    ''' browsable under the CAT_OPTIONS category.
    ''' </summary>
    <ComponentModel.Browsable(True), GlobalizedCategoryAttribute("CAT_OPTIONS")> Public Overloads Overrides Property Padding() As Integer
        Get
            Return MyBase.Padding
        End Get
        Set(ByVal Value As Integer)
            MyBase.Padding = Value
        End Set
    End Property

    <ComponentModel.Browsable(True), GlobalizedCategoryAttribute("CAT_OPTIONS")> Public Overloads Overrides Property Padding_Left() As Integer
        Get
            Return MyBase.Padding_Left
        End Get
        Set(ByVal Value As Integer)
            MyBase.Padding_Left = Value
        End Set
    End Property

    <ComponentModel.Browsable(True), GlobalizedCategoryAttribute("CAT_OPTIONS")> Public Overloads Overrides Property Padding_Top() As Integer
        Get
            Return MyBase.Padding_Top
        End Get
        Set(ByVal Value As Integer)
            MyBase.Padding_Top = Value
        End Set
    End Property

    <ComponentModel.Browsable(True), GlobalizedCategoryAttribute("CAT_OPTIONS")> Public Overloads Overrides Property Padding_Right() As Integer
        Get
            Return MyBase.Padding_Right
        End Get
        Set(ByVal Value As Integer)
            MyBase.Padding_Right = Value
        End Set
    End Property

    <ComponentModel.Browsable(True), GlobalizedCategoryAttribute("CAT_OPTIONS")> Public Overloads Overrides Property Padding_Bottom() As Integer
        Get
            Return MyBase.Padding_Bottom
        End Get
        Set(ByVal Value As Integer)
            MyBase.Padding_Bottom = Value
        End Set
    End Property

    ''' <summary>
    ''' TrueFalseConverter controls how the grid shows and parses the Boolean.
    ''' </summary>
    <GlobalizedCategoryAttribute("CAT_OPTIONS"), System.ComponentModel.TypeConverter(GetType(TrueFalseConverter))> Public Property AutoHeight() As Boolean
        Get
            Return CType(m_object, ILMObject).AutoHeight
        End Get
        Set(ByVal Value As Boolean)

            Dim _name As String = CType(m_object, ILMObject).objectname
            ' The old value is pushed before the change, so the undo entry exists even if the
            ' assignment below fails.
            m_kernel.PushUndoPropertyBoolean(_name, "autoheight", CType(m_object, ILMObject).AutoHeight, True)

            Try
                CType(m_object, ILMObject).AutoHeight = Value
                ' Floating boxes are re-placed because a height change can move the boxes that
                ' depend on this object.
                m_kernel.PlaceFloatingBoxs()
            Catch
            End Try

        End Set
    End Property

    <GlobalizedCategoryAttribute("CAT_OPTIONS")> Public Property MinHeight() As String
        Get
            Return CType(m_object, ILMObject).min_height
        End Get
        Set(ByVal Value As String)

            Dim _name As String = CType(m_object, ILMObject).objectname
            ' CInt throws on non-numeric text before any undo entry is pushed, so the grid reports
            ' the error and min_height stays. CInt rounds to even, so "12.5" becomes 12 and "13.5"
            ' becomes 14.
            Dim _minHeight As Integer = CInt(Value)
            m_kernel.PushUndoPropertyLong(_name, "min_height", CType(m_object, ILMObject).min_height, True)

            ' The empty Catch swallows failures, so the grid shows no error and the undo entry
            ' stays.
            Try
                CType(m_object, ILMObject).min_height = _minHeight
                m_kernel.PlaceFloatingBoxs()
            Catch
            End Try

        End Set
    End Property


    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property X() As String
        Get
            Return CType(m_object, ILMObject).X
        End Get
    End Property

    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property Y() As String
        Get
            Return CType(m_object, ILMObject).Y
        End Get
    End Property

    <GlobalizedCategoryAttribute("CAT_OPTIONS")> Public Overloads Property Width() As String
        Get
            Return MyBase.Width
        End Get
        Set(ByVal Value As String)

            Dim _name As String = CType(m_object, ILMObject).objectname
            ' CInt throws on non-numeric text before any undo entry, so the grid reports the error
            ' and nothing is regenerated.
            Dim _width As Integer = CInt(Value)

            ' Only Width opens an undo mark before pushing; Height pushes its entry without one.
            m_kernel.UndoPropertyMarkBegin(True)
            ' The old W is pushed before any change.
            m_kernel.PushUndoPropertyLong(_name, "W", CType(m_object, ILMObject).W, True)

            Try
                Dim x, y, w, h As Integer
                ' Converting an all-zero element box gives the full-size x and y; the typed number
                ' is then treated as a full-size width and converted back, so W stores the element
                ' width, not the number typed.
                CType(m_object, ILMObject).CalculElementToFullSize(0, 0, 0, 0, x, y, w, h)
                CType(m_object, ILMObject).CalculFullSizeToElement(x, y, _width, h, x, y, w, h)
                CType(m_object, ILMObject).W = w
            Catch
            End Try

            ' This sits outside the Try, so the size reflection and the regeneration run even when
            ' the size conversion fails and W keeps its old number.
            m_kernel.ReflectSizeChange(_name)
            ' Regeneration runs on every set, even when the value did not change.
            m_kernel.RegenerateObjects()

        End Set
    End Property

    <GlobalizedCategoryAttribute("CAT_OPTIONS")> Public Overloads Property Height() As String
        Get
            Return MyBase.Height
        End Get
        Set(ByVal Value As String)

            Dim _name As String = CType(m_object, ILMObject).objectname
            ' As in Width, non-numeric text throws here, before the undo entry.
            Dim _height As Integer = CInt(Value)
            m_kernel.PushUndoPropertyLong(_name, "H", CType(m_object, ILMObject).H, True)

            Try
                Dim x, y, w, h As Integer
                CType(m_object, ILMObject).CalculElementToFullSize(0, 0, 0, 0, x, y, w, h)
                ' Mirrors Width: the typed height is a full-size height, converted back to the
                ' element height stored in H.
                CType(m_object, ILMObject).CalculFullSizeToElement(x, y, w, _height, x, y, w, h)
                CType(m_object, ILMObject).H = h
            Catch
            End Try

            ' As in Width, both calls sit outside the Try and run even when the conversion fails.
            m_kernel.ReflectSizeChange(_name)
            m_kernel.RegenerateObjects()

        End Set
    End Property

    ''' <summary>
    ''' With no Browsable attribute, Name is shown in the grid but cannot be edited.
    ''' </summary>
    Public Overloads ReadOnly Property Name() As String
        Get
            Return MyBase.Name
        End Get
    End Property

    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property Visible() As Boolean
        Get
            Return MyBase.Visible
        End Get
    End Property

    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property PublishOnInternet() As Boolean
        Get
            Return CType(m_object, ILMObject).PublishOnInternet
        End Get
    End Property

    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property Delai_App() As String
        Get
            Return MyBase.Delai_App
        End Get
    End Property

    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property Delai_DisApp() As String
        Get
            Return MyBase.Delai_DisApp
        End Get
    End Property

    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property Maximize() As Boolean
        Get
            ' Reads IsMaximize, so the grid name and the object's member name differ.
            Return CType(m_object, ILMObject).IsMaximize
        End Get
    End Property


    <ComponentModel.Browsable(False)> Public Overloads Property Effect() As String
        Get
            Return MyBase.Effect
        End Get
        Set(ByVal Value As String)
        End Set
    End Property


    <ComponentModel.Browsable(False)> Public Overloads ReadOnly Property ToolTip() As String
        Get
            Return MyBase.ToolTip
        End Get
    End Property

#End Region


End Class

'=================================================================
'	class : ObjectPropertyDescriptor
'=================================================================
Public Class ObjectPropertyDescriptor
    Inherits LMWebCreatorKernelRes9.GlobalizedBaseObjectPropertyDescriptor

    ''' <summary>
    ''' Filled from the wrapped object in the constructor, not passed in by the caller.
    ''' </summary>
    Private m_kernel As CLMKernel
    Private m_object As CLMObject

    Public Sub New(ByRef basePropertyDescriptor As System.ComponentModel.PropertyDescriptor, ByVal _object As CLMObject)
        MyBase.New(basePropertyDescriptor, _object)
        m_object = _object
        ' GetKernel fills m_kernel through its argument.
        CType(m_object, ILMObject).GetKernel(m_kernel)
    End Sub

    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get

            ' Option Strict Off allows this implicit cast; a wrapped object that is not a CLMPage
            ' throws InvalidCastException when IsReadOnly is read.
            Dim _page As CLMPage = m_object
            Dim _propName As String = basePropertyDescriptor.Name
            ' The four password properties are forced read-only while IsPassword is False; when it
            ' is True they fall through to the base answer. For example, PagePassword on a page
            ' without a password returns True.
            Select Case (_propName)
                Case "PageLogin"
                    If Not _page.IsPassword Then Return True
                Case "PagePassword"
                    If Not _page.IsPassword Then Return True
                Case "TimeSession"
                    If Not _page.IsPassword Then Return True
                Case "PasswordPageError"
                    If Not _page.IsPassword Then Return True
                Case "Metatags"
                    ' Metatags returns UseProjectMeta directly and never consults the base, so it
                    ' is editable exactly when project meta tags are off.
                    Return _page.UseProjectMeta
            End Select

            ' Every property not forced read-only above gets the base descriptor's answer.
            Return MyBase.IsReadOnly

        End Get
    End Property

End Class
