''' <summary>
''' Mirrors four relay switches onto bytes 2 to 5 of a caller-supplied state array and writes each
''' toggle back.
''' </summary>
Public Class RELAY_CONTROL
    Dim RLY_STATE(6) As Byte
    Public ReadOnly Property C_DATA() As Byte()
        Get
            Return RLY_STATE
        End Get
    End Property
    Public Sub New(_RLY_STATE() As Byte)
        ' This call is required by the designer.
        InitializeComponent()
        ' Keeps the caller's array itself rather than a copy, so toggles reach the caller and
        ' C_DATA.
        RLY_STATE = _RLY_STATE
        RLY_1.Value = _RLY_STATE(2)
        RLY_2.Value = _RLY_STATE(3)
        RLY_3.Value = _RLY_STATE(4)
        RLY_4.Value = _RLY_STATE(5)
    End Sub

    Private Sub RLY_ValueChanged(sender As DevComponents.DotNetBar.Controls.SwitchButton, e As EventArgs) Handles RLY_1.ValueChanged, RLY_2.ValueChanged, RLY_3.ValueChanged, RLY_4.ValueChanged
        ' Each switch's Tag must hold the array index it mirrors.
        RLY_STATE(sender.Tag) = sender.Value
    End Sub

End Class
