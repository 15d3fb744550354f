' Stand-in for the Janus UIGroupBox: a Windows Forms GroupBox that accepts the Janus look settings.

Namespace Janus.Windows.EditControls

    Public Class UIGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        ' Looks only: kept, not drawn.
        Public Property BorderColor As Color
        Public ReadOnly Property FormatStyle As New UIFormatStyle
        Public Property FrameStyle As FrameStyle
        Public Property ImageAlignment As ImageHorizontalAlignment
        Public Property VisualStyle As Global.Janus.Windows.UI.Dock.PanelVisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
