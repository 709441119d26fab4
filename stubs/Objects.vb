' Stand-ins for the host program's COM element and page wrappers (LMHypKernelWrp9.ILMObject and
' CLMObject, LMHypPageWRP9.CLMPage): an element's settings as the plug-in reads and writes them.
Namespace LMHypKernelWrp9

    Public Interface ILMObject
        Property objectname As String
        Property X As Integer
        Property Y As Integer
        Property W As Integer
        Property H As Integer
        Property Padding As Integer
        Property Padding_Left As Integer
        Property Padding_Top As Integer
        Property Padding_Right As Integer
        Property Padding_Bottom As Integer
        Property AutoHeight As Boolean
        Property min_height As Integer
        Property Floating As Integer
        Property Display As Integer
        Property Margin As Integer
        Property Margin_Left As Integer
        Property Margin_Top As Integer
        Property Margin_Right As Integer
        Property Margin_Bottom As Integer
        Property IsMaximize As Boolean
        Property RollOver As String
        Property Visible As Boolean
        Property PublishOnInternet As Boolean
        Property Delai_App As Integer
        Property Delai_DisApp As Integer
        Property Effect As String
        Property ToolTip As String
        Sub GetKernel(ByRef kernel As CLMKernel)
        Sub CalculElementToFullSize(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByRef fullX As Integer, ByRef fullY As Integer, ByRef fullW As Integer, ByRef fullH As Integer)
        Sub CalculFullSizeToElement(ByVal fullX As Integer, ByVal fullY As Integer, ByVal fullW As Integer, ByVal fullH As Integer, ByRef x As Integer, ByRef y As Integer, ByRef w As Integer, ByRef h As Integer)
    End Interface

    Public Class CLMObject
        Implements ILMObject

        Private ReadOnly m_kernel As CLMKernel

        Public Sub New(ByVal kernel As CLMKernel, ByVal name As String)
            m_kernel = kernel
            objectname = name
        End Sub

        Public Property objectname As String Implements ILMObject.objectname
        Public Property X As Integer Implements ILMObject.X
        Public Property Y As Integer Implements ILMObject.Y
        Public Property W As Integer Implements ILMObject.W
        Public Property H As Integer Implements ILMObject.H
        Public Property Padding As Integer Implements ILMObject.Padding
        Public Property Padding_Left As Integer Implements ILMObject.Padding_Left
        Public Property Padding_Top As Integer Implements ILMObject.Padding_Top
        Public Property Padding_Right As Integer Implements ILMObject.Padding_Right
        Public Property Padding_Bottom As Integer Implements ILMObject.Padding_Bottom
        Public Property AutoHeight As Boolean Implements ILMObject.AutoHeight
        Public Property min_height As Integer Implements ILMObject.min_height
        Public Property Floating As Integer Implements ILMObject.Floating
        Public Property Display As Integer Implements ILMObject.Display
        Public Property Margin As Integer Implements ILMObject.Margin
        Public Property Margin_Left As Integer Implements ILMObject.Margin_Left
        Public Property Margin_Top As Integer Implements ILMObject.Margin_Top
        Public Property Margin_Right As Integer Implements ILMObject.Margin_Right
        Public Property Margin_Bottom As Integer Implements ILMObject.Margin_Bottom
        Public Property IsMaximize As Boolean Implements ILMObject.IsMaximize
        Public Property RollOver As String Implements ILMObject.RollOver
        Public Property Visible As Boolean = True Implements ILMObject.Visible
        Public Property PublishOnInternet As Boolean = True Implements ILMObject.PublishOnInternet
        Public Property Delai_App As Integer Implements ILMObject.Delai_App
        Public Property Delai_DisApp As Integer Implements ILMObject.Delai_DisApp
        Public Property Effect As String Implements ILMObject.Effect
        Public Property ToolTip As String Implements ILMObject.ToolTip

        Public Sub GetKernel(ByRef kernel As CLMKernel) Implements ILMObject.GetKernel
            kernel = m_kernel
        End Sub

        ''' <summary>The full box adds the paddings around the element's box.</summary>
        Public Sub CalculElementToFullSize(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByRef fullX As Integer, ByRef fullY As Integer, ByRef fullW As Integer, ByRef fullH As Integer) Implements ILMObject.CalculElementToFullSize
            fullX = x - Padding_Left
            fullY = y - Padding_Top
            fullW = w + Padding_Left + Padding_Right
            fullH = h + Padding_Top + Padding_Bottom
        End Sub

        ''' <summary>The element's box is the full box less the paddings.</summary>
        Public Sub CalculFullSizeToElement(ByVal fullX As Integer, ByVal fullY As Integer, ByVal fullW As Integer, ByVal fullH As Integer, ByRef x As Integer, ByRef y As Integer, ByRef w As Integer, ByRef h As Integer) Implements ILMObject.CalculFullSizeToElement
            x = fullX + Padding_Left
            y = fullY + Padding_Top
            w = fullW - Padding_Left - Padding_Right
            h = fullH - Padding_Top - Padding_Bottom
        End Sub

        Friend Function Copy() As CLMObject
            Return CType(MemberwiseClone(), CLMObject)
        End Function

    End Class

End Namespace

Namespace LMHypPageWRP9

    Public Class CLMPage
        Inherits LMHypKernelWrp9.CLMObject

        ' The medium detection settings: the device the page is designed for (0 desktop, 1 mobile,
        ' 2 iPad), the alternative page for each device, and whether detection is on.
        Private m_designFor As Integer
        Private m_desktop As String = ""
        Private m_mobile As String = ""
        Private m_iPad As String = ""
        Private m_detection As Boolean

        Public Sub New(ByVal kernel As LMHypKernelWrp9.CLMKernel, ByVal name As String)
            MyBase.New(kernel, name)
        End Sub

        Public Property IsPassword As Boolean
        Public Property UseProjectMeta As Boolean

        Public Sub GetMediumDetection(ByRef designFor As Integer, ByRef desktop As String, ByRef mobile As String, ByRef iPad As String, ByRef detection As Boolean)
            designFor = m_designFor
            desktop = m_desktop
            mobile = m_mobile
            iPad = m_iPad
            detection = m_detection
        End Sub

        Public Sub SetMediumDetection(ByVal designFor As Integer, ByVal desktop As String, ByVal mobile As String, ByVal iPad As String, ByVal detection As Boolean)
            m_designFor = designFor
            m_desktop = desktop
            m_mobile = mobile
            m_iPad = iPad
            m_detection = detection
        End Sub

    End Class

End Namespace
