Public Module Program
    ''' <summary>
    ''' The zero that DFCU uses for offsets, counts and Optional defaults.
    ''' </summary>
    Public Const NULL As Integer = 0

    ''' <summary>
    ''' A task's type byte, which is also its index in task_row's type combo.
    ''' </summary>
    Public Enum _Task_type As Byte
        NONE
        MSG_TRIGGER
        ZONE_TRIGGER
        RELAY
        DELAY
    End Enum

    ''' <summary>
    ''' Runs MainF's default instance, the one that DFCU works on.
    ''' </summary>
    <STAThread>
    Public Sub Main()
        Application.Run(MainF)
    End Sub
End Module
