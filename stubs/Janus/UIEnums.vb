' Stand-in for the Janus UI library: Janus.Windows.UI holds only the look settings the program assigns.

Namespace Janus.Windows.UI

    Public Enum VisualStyle
        Office2003 = 0
    End Enum

    Public Enum BackgroundGradientMode
        ForwardDiagonal = 0
    End Enum

    Public Enum TriState
        [True] = 1
    End Enum

End Namespace

Namespace Janus.Windows.UI.Dock

    Public Enum PanelVisualStyle
        Office2003 = 0
    End Enum

End Namespace

Namespace Janus.Windows.EditControls

    Public Enum FrameStyle
        Flat = 0
    End Enum

    ''' <summary>The designers write Far both by name and as CType(5, ...).</summary>
    Public Enum ImageHorizontalAlignment
        Far = 5
    End Enum

    ''' <summary>Look settings of a group box or combo item; kept, not drawn.</summary>
    Public Class UIFormatStyle
        Public Property Alpha As Integer
        Public Property BackColor As Color
        Public Property BackColorGradient As Color
        Public Property BackgroundGradientMode As Global.Janus.Windows.UI.BackgroundGradientMode
        Public Property BlendGradient As Single
        Public Property FontBold As Global.Janus.Windows.UI.TriState
        Public Property FontName As String
        Public Property FontSize As Single
        Public Property ForeColor As Color
    End Class

End Namespace
