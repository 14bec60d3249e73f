''' <summary>
''' Represents one row in a task list: a number label, a combo box that picks the task type, and a
''' panel that hosts an editor control for that type. The constructor builds the editor from the
''' caller's bytes, and a later change of type replaces it with an editor built from default bytes.
''' ITASK_TYPE and TASK_MAP always change together, so Get_DATA can tell whether to return a blank
''' record or read the current editor's C_DATA.
''' </summary>
Public Class task_row
    ''' <summary>
    ''' Stays 1 until the constructor finishes, so setting ComboBoxEx1.SelectedIndex there does not
    ''' run the change handler and replace the editor built from the caller's data.
    ''' </summary>
    Dim loading As Integer = 1
    Dim TASK_ID As Byte = 0
    Dim ITASK_TYPE As _Task_type
    ''' <summary>
    ''' Late-bound: holds whichever editor is shown, and Get_DATA reads its C_DATA member by name.
    ''' </summary>
    Dim TASK_MAP As Object
    Dim dragging As Boolean
    Dim startX As Integer
    Dim startY As Integer


    ''' <summary>
    ''' Shows the zero-based index as one-based, so index 2 displays 3, and stores it as the id used
    ''' in new records.
    ''' </summary>
    Public Sub UpdateTaskNo(ByRef TSK_NO As Integer)
        LabelX1.Text = (TSK_NO + 1)
        TASK_ID = TSK_NO
    End Sub

    Public Sub New(ByRef TSK_NO As Integer, Data() As Byte, Optional state As Integer = 0)

        ' This call is required by the designer.
        InitializeComponent()
        LabelX1.Text = (TSK_NO + 1)
        TASK_ID = TSK_NO
        ' One value serves as both the combo index and the task type, so the combo items must
        ' follow the _Task_type order.
        ITASK_TYPE = state
        ComboBoxEx1.SelectedIndex = state
        ' Add any initialization after the InitializeComponent() call.
        Select Case state
            Case _Task_type.NONE
                ITASK_TYPE = _Task_type.NONE
            Case _Task_type.MSG_TRIGGER
                Dim MR = New MR_CONTROL(Data)
                MR.Dock = DockStyle.Fill
                TASK_PANEL.Controls.Add(MR)
                ITASK_TYPE = _Task_type.MSG_TRIGGER
                TASK_MAP = MR
            Case _Task_type.ZONE_TRIGGER
                Dim ZS = New ZS_CONTROL(Data)
                ZS.Dock = DockStyle.Fill
                TASK_PANEL.Controls.Add(ZS)
                ITASK_TYPE = _Task_type.ZONE_TRIGGER
                TASK_MAP = ZS
            Case _Task_type.RELAY
                Dim RELAY = New RELAY_CONTROL(Data)
                RELAY.Dock = DockStyle.Fill
                TASK_PANEL.Controls.Add(RELAY)
                ITASK_TYPE = _Task_type.RELAY
                TASK_MAP = RELAY
            Case _Task_type.DELAY
                Dim DELAY = New DELAY_CONTROL(Data)
                DELAY.Dock = DockStyle.Fill
                TASK_PANEL.Controls.Add(DELAY)
                ITASK_TYPE = _Task_type.DELAY
                TASK_MAP = DELAY
        End Select
        loading = 0
    End Sub
    Public ReadOnly Property Get_DATA As Byte()
        Get
            ' A NONE task has no editor, so its record is the task id followed by seven zeros.
            If (ITASK_TYPE = _Task_type.NONE) Then
                Return {TASK_ID, 0, 0, 0, 0, 0, 0, 0}
            End If
            Return TASK_MAP.C_DATA
        End Get
    End Property

    Private Sub ComboBoxEx1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEx1.SelectedIndexChanged
        ' Skips the selection change made while the constructor runs.
        If (loading) Then Return
        For Each c As Control In TASK_PANEL.Controls
            c.Dispose()
        Next
        Select Case ComboBoxEx1.SelectedIndex

            Case _Task_type.NONE
                ITASK_TYPE = _Task_type.NONE

            ' Each new editor starts from a default record: byte 0 is the task id, byte 1 is a
            ' type code from 1 to 4 in case order, and the rest are starting values.
            Case _Task_type.MSG_TRIGGER
                Dim DATA As Byte() = {TASK_ID, 1, 1, 1, 0, 0, 0, 0}
                Dim MR = New MR_CONTROL(DATA)
                MR.Dock = DockStyle.Fill
                TASK_PANEL.Controls.Add(MR)
                ITASK_TYPE = _Task_type.MSG_TRIGGER
                TASK_MAP = MR
            Case _Task_type.ZONE_TRIGGER
                Dim DATA As Byte() = {TASK_ID, 2, 1, 1, 1, 1, 0, 0}
                Dim ZS = New ZS_CONTROL(DATA)
                ZS.Dock = DockStyle.Fill
                TASK_PANEL.Controls.Add(ZS)
                ITASK_TYPE = _Task_type.ZONE_TRIGGER
                TASK_MAP = ZS
            Case _Task_type.RELAY
                Dim DATA As Byte() = {TASK_ID, 3, 1, 1, 0, 0, 0, 0}
                Dim RELAY = New RELAY_CONTROL(DATA)
                RELAY.Dock = DockStyle.Fill
                TASK_PANEL.Controls.Add(RELAY)
                ITASK_TYPE = _Task_type.RELAY
                TASK_MAP = RELAY
            Case _Task_type.DELAY
                Dim DATA As Byte() = {TASK_ID, 4, 0, 10, 0, 0, 0, 0}
                Dim DELAY = New DELAY_CONTROL(DATA)
                DELAY.Dock = DockStyle.Fill
                TASK_PANEL.Controls.Add(DELAY)
                ITASK_TYPE = _Task_type.DELAY
                TASK_MAP = DELAY
        End Select
    End Sub

    Private Sub LabelX1_Click(sender As Object, e As EventArgs) Handles LabelX1.Click

    End Sub
End Class
