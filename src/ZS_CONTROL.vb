' Edits a byte settings array through on-screen controls, where each control's Tag holds the index
' of its byte. The constructor loads the controls from the array, and one change handler writes
' each edit back, so C_DATA returns the edited settings.
Imports DevComponents.DotNetBar


Public Class ZS_CONTROL
    Dim ZS_DATA(6) As Byte
    
    

    Sub New(ByVal ZS_SETTINGS() As Byte)

        InitializeComponent()
        ' The array is shared, not copied, so edits also appear in the caller's array.
        ZS_DATA = ZS_SETTINGS

        ZS_DATA(1) = 2 'CHANGE TO PC Control!

        ' Address and priority are kept zero-based and shown one-based, as the handler stores them.
        VAL_ADDRESS.Value = ZS_DATA(VAL_ADDRESS.Tag) + 1
        VAL_PRIORITY.Value = ZS_DATA(VAL_PRIORITY.Tag) + 1
        VAL_TRIGSTATE.Value = ZS_DATA(VAL_TRIGSTATE.Tag)
        ' A stored set number of zero selects the second type choice instead of showing a number.
        If ZS_DATA(Set_NO.Tag) = 0 Then
            VAL_ADD_TYPE.SelectedIndex = 1
        Else
            Set_NO.Value = ZS_DATA(Set_NO.Tag)
            VAL_ADD_TYPE.SelectedIndex = 0
        End If

    End Sub
    Public ReadOnly Property C_DATA As Byte()
        Get
            Return ZS_DATA
        End Get
    End Property

    Private Sub VAL_ADDRESS_ValueChanged(sender As Object, e As EventArgs) Handles VAL_TRIGSTATE.ValueChanged, VAL_PRIORITY.ValueChanged, Set_NO.ValueChanged, VAL_ADDRESS.ValueChanged, VAL_ADD_TYPE.SelectedIndexChanged
        If sender Is VAL_ADD_TYPE Then
            If sender.SelectedIndex = 0 Then
                ZS_DATA(Set_NO.Tag) = Set_NO.Value
                LBL_X.Show()
                Set_NO.Show()
            Else
                ZS_DATA(Set_NO.Tag) = 0
                LBL_X.Hide()
                Set_NO.Hide()
            End If

        ElseIf sender Is VAL_TRIGSTATE Or sender Is Set_NO Then
            ZS_DATA(sender.tag) = sender.value
        Else
            ' Address and priority go back to zero-based, so a shown 3 is stored as 2.
            ZS_DATA(sender.tag) = sender.value - 1
        End If
    End Sub
End Class
