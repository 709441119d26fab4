' Stand-ins for the host program's property-grid library (LMWebCreatorKernelRes9): the base class of
' the classes that show an element in the host's property grid, its descriptors and attributes.
Imports LMHypKernelWrp9

Namespace LMWebCreatorKernelRes9

    ''' <summary>
    ''' Shows an element (m_object) in a property grid. The grid's requests for properties go to the
    ''' derived class, which wraps each entry in its own descriptor.
    ''' </summary>
    Public MustInherit Class ClassBasePropertiesObject
        Implements ICustomTypeDescriptor

        Protected m_object As CLMObject
        Protected m_kernel As CLMKernel
        Protected globalizedProps As PropertyDescriptorCollection
        ''' <summary>The names of the floating modes, by ILMObject.Floating.</summary>
        Protected m_ResFloating() As String = {"None", "Left", "Right"}

        Public Sub SetObjectBase(ByVal obj As Object)
            m_object = obj
        End Sub

        Public Overridable Sub Init(ByVal _kernel As Object, ByVal _propertygrid As PropertyGrid)
            m_kernel = _kernel
            _propertygrid.SelectedObject = Me
        End Sub

        Public MustOverride Function DerivedClassGetProperties() As PropertyDescriptorCollection
        Public MustOverride Function DerivedClassGetPropertiesParam(ByVal attributes() As Attribute) As PropertyDescriptorCollection

        Private ReadOnly Property Element As ILMObject
            Get
                Return m_object
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return Element.objectname
            End Get
        End Property

        ''' <summary>The element's full width, paddings included.</summary>
        Public ReadOnly Property Width As Integer
            Get
                Dim x, y, w, h As Integer
                Element.CalculElementToFullSize(Element.X, Element.Y, Element.W, Element.H, x, y, w, h)
                Return w
            End Get
        End Property

        ''' <summary>The element's full height, paddings included.</summary>
        Public ReadOnly Property Height As Integer
            Get
                Dim x, y, w, h As Integer
                Element.CalculElementToFullSize(Element.X, Element.Y, Element.W, Element.H, x, y, w, h)
                Return h
            End Get
        End Property

        ''' <summary>Records the old value for undo, sets the new one and regenerates the objects.</summary>
        Private Sub SetPadding(ByVal propertyName As String, ByVal oldValue As Integer, ByVal assign As Action)
            m_kernel.PushUndoPropertyLong(Element.objectname, propertyName, oldValue, True)
            assign()
            m_kernel.RegenerateObjects()
        End Sub

        Public Overridable Property Padding As Integer
            Get
                Return Element.Padding
            End Get
            Set(ByVal value As Integer)
                SetPadding("padding", Element.Padding, Sub() Element.Padding = value)
            End Set
        End Property

        Public Overridable Property Padding_Left As Integer
            Get
                Return Element.Padding_Left
            End Get
            Set(ByVal value As Integer)
                SetPadding("padding_left", Element.Padding_Left, Sub() Element.Padding_Left = value)
            End Set
        End Property

        Public Overridable Property Padding_Top As Integer
            Get
                Return Element.Padding_Top
            End Get
            Set(ByVal value As Integer)
                SetPadding("padding_top", Element.Padding_Top, Sub() Element.Padding_Top = value)
            End Set
        End Property

        Public Overridable Property Padding_Right As Integer
            Get
                Return Element.Padding_Right
            End Get
            Set(ByVal value As Integer)
                SetPadding("padding_right", Element.Padding_Right, Sub() Element.Padding_Right = value)
            End Set
        End Property

        Public Overridable Property Padding_Bottom As Integer
            Get
                Return Element.Padding_Bottom
            End Get
            Set(ByVal value As Integer)
                SetPadding("padding_bottom", Element.Padding_Bottom, Sub() Element.Padding_Bottom = value)
            End Set
        End Property

        Public ReadOnly Property RollOver As String
            Get
                Return Element.RollOver
            End Get
        End Property

        Public ReadOnly Property Visible As Boolean
            Get
                Return Element.Visible
            End Get
        End Property

        Public ReadOnly Property Delai_App As Integer
            Get
                Return Element.Delai_App
            End Get
        End Property

        Public ReadOnly Property Delai_DisApp As Integer
            Get
                Return Element.Delai_DisApp
            End Get
        End Property

        Public ReadOnly Property Effect As String
            Get
                Return Element.Effect
            End Get
        End Property

        Public ReadOnly Property ToolTip As String
            Get
                Return Element.ToolTip
            End Get
        End Property

#Region " ICustomTypeDescriptor "

        Public Function GetProperties() As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
            Return DerivedClassGetProperties()
        End Function

        Public Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
            Return DerivedClassGetPropertiesParam(attributes)
        End Function

        Public Function GetPropertyOwner(ByVal pd As PropertyDescriptor) As Object Implements ICustomTypeDescriptor.GetPropertyOwner
            Return Me
        End Function

        Public Function GetAttributes() As AttributeCollection Implements ICustomTypeDescriptor.GetAttributes
            Return TypeDescriptor.GetAttributes(Me, True)
        End Function

        Public Function GetClassName() As String Implements ICustomTypeDescriptor.GetClassName
            Return TypeDescriptor.GetClassName(Me, True)
        End Function

        Public Function GetComponentName() As String Implements ICustomTypeDescriptor.GetComponentName
            Return TypeDescriptor.GetComponentName(Me, True)
        End Function

        Public Function GetConverter() As TypeConverter Implements ICustomTypeDescriptor.GetConverter
            Return TypeDescriptor.GetConverter(Me, True)
        End Function

        Public Function GetDefaultEvent() As EventDescriptor Implements ICustomTypeDescriptor.GetDefaultEvent
            Return TypeDescriptor.GetDefaultEvent(Me, True)
        End Function

        Public Function GetDefaultProperty() As PropertyDescriptor Implements ICustomTypeDescriptor.GetDefaultProperty
            Return TypeDescriptor.GetDefaultProperty(Me, True)
        End Function

        Public Function GetEditor(ByVal editorBaseType As Type) As Object Implements ICustomTypeDescriptor.GetEditor
            Return TypeDescriptor.GetEditor(Me, editorBaseType, True)
        End Function

        Public Function GetEvents() As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
            Return TypeDescriptor.GetEvents(Me, True)
        End Function

        Public Function GetEvents(ByVal attributes() As Attribute) As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
            Return TypeDescriptor.GetEvents(Me, attributes, True)
        End Function

#End Region

    End Class

    ''' <summary>
    ''' A property descriptor over another (basePropertyDescriptor), reading and writing through it.
    ''' Its category is the text that the plug-in's strings resource holds for the key of a
    ''' GlobalizedCategoryAttribute.
    ''' </summary>
    Public Class GlobalizedBaseObjectPropertyDescriptor
        Inherits PropertyDescriptor

        Protected basePropertyDescriptor As PropertyDescriptor

        Public Sub New(ByVal basePropertyDescriptor As PropertyDescriptor, ByVal _object As Object)
            MyBase.New(basePropertyDescriptor)
            Me.basePropertyDescriptor = basePropertyDescriptor
        End Sub

        Public Overrides ReadOnly Property Category As String
            Get
                Dim attribute As GlobalizedCategoryAttribute = Attributes(GetType(GlobalizedCategoryAttribute))
                If attribute Is Nothing Then Return MyBase.Category
                ' The plug-in's strings resource lies under its root namespace, beside the class that
                ' declares the entry.
                Dim resources As New Resources.ResourceManager(ComponentType.Namespace & ".strings", ComponentType.Assembly)
                Return If(resources.GetString(attribute.Category), attribute.Category)
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType As Type
            Get
                Return basePropertyDescriptor.ComponentType
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return basePropertyDescriptor.IsReadOnly
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType As Type
            Get
                Return basePropertyDescriptor.PropertyType
            End Get
        End Property

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return basePropertyDescriptor.CanResetValue(component)
        End Function

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return basePropertyDescriptor.GetValue(component)
        End Function

        Public Overrides Sub ResetValue(ByVal component As Object)
            basePropertyDescriptor.ResetValue(component)
        End Sub

        Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
            basePropertyDescriptor.SetValue(component, value)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return basePropertyDescriptor.ShouldSerializeValue(component)
        End Function

    End Class

    ''' <summary>A category given by its key in the plug-in's strings resource.</summary>
    Public Class GlobalizedCategoryAttribute
        Inherits CategoryAttribute

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub

    End Class

    ''' <summary>The converter of a Boolean entry: True or False.</summary>
    Public Class TrueFalseConverter
        Inherits BooleanConverter
    End Class

End Namespace
