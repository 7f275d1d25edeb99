''' <summary>
''' Controls of the designers that never take keyboard focus (TabStop False), so that the arrow
''' keys, Space, P and letters reach the CheckHitKey checks instead of moving a control.
''' </summary>
Public Class ButtonNF
    Inherits Button
    Public Sub New()
        SetStyle(ControlStyles.Selectable, False)
    End Sub
End Class

Public Class CheckBoxNF
    Inherits CheckBox
    Public Sub New()
        SetStyle(ControlStyles.Selectable, False)
    End Sub
End Class

Public Class RadioButtonNF
    Inherits RadioButton
    Public Sub New()
        SetStyle(ControlStyles.Selectable, False)
    End Sub
End Class

Public Class TrackBarNF
    Inherits TrackBar
    Public Sub New()
        SetStyle(ControlStyles.Selectable, False)
    End Sub
End Class

''' <summary>
''' The CSV interval input: its value changes by its arrows only, it takes no key input.
''' </summary>
Public Class NumericUpDownNK
    Inherits NumericUpDown
    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        e.Handled = True
    End Sub
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        e.SuppressKeyPress = True
        e.Handled = True
    End Sub
End Class
