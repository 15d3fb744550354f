' Stand-in for the Janus UIButton: a Windows Forms Button (so it serves as AcceptButton/CancelButton)
' that shows its Icon, Image or ImageList image beside its text and its ToolTipText on hover.

Namespace Janus.Windows.EditControls

    Public Class UIButton
        Inherits Button

        Private Shared s_ToolTip As New ToolTip
        Private m_Icon As Icon
        Private m_ToolTipText As String = ""
        Private m_ImageSize As New Size(16, 16)

        ' Looks only: kept.
        Public Property ImageHorizontalAlignment As ImageHorizontalAlignment

        Public Sub New()
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub

        Public Property Icon As Icon
            Get
                Return m_Icon
            End Get
            Set(ByVal value As Icon)
                m_Icon = value
                ShowIcon()
            End Set
        End Property

        ''' <summary>The size the Icon is drawn at.</summary>
        Public Property ImageSize As Size
            Get
                Return m_ImageSize
            End Get
            Set(ByVal value As Size)
                m_ImageSize = value
                ShowIcon()
            End Set
        End Property

        Private Sub ShowIcon()
            If m_Icon IsNot Nothing Then Image = New Icon(m_Icon, m_ImageSize).ToBitmap()
        End Sub

        Public Property ToolTipText As String
            Get
                Return m_ToolTipText
            End Get
            Set(ByVal value As String)
                m_ToolTipText = value
                s_ToolTip.SetToolTip(Me, value)
            End Set
        End Property

    End Class

End Namespace
