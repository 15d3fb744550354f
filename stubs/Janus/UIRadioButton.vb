' Stand-in for the Janus UIRadioButton: a Windows Forms RadioButton (buttons in one container exclude each other).

Namespace Janus.Windows.EditControls

    Public Class UIRadioButton
        Inherits RadioButton
    End Class

End Namespace
