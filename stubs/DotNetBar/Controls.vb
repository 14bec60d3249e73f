' Stand-in for the DevComponents DotNetBar control suite (DevComponents.DotNetBar.Controls).
Namespace DevComponents.DotNetBar.Controls
    Public Class ReflectionLabel
        Inherits LabelX
        ''' <summary>
        ''' Only stored: DotNetBar's ReflectionLabel draws a mirrored reflection of its text, and
        ''' this stub draws none.
        ''' </summary>
        Public Property ReflectionEnabled As Boolean
    End Class

    Public Class CheckBoxX
        Inherits CheckBox
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property Style As eDotNetBarStyle
        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property
    End Class

    Public Class ProgressBarX
        Inherits ProgressBar
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property ColorTable As eProgressBarItemColor
        ''' <summary>
        ''' TextVisible and ColorTable are only stored, so the bar shows no text and never changes
        ''' colour, unlike DotNetBar's ProgressBarX.
        ''' </summary>
        Public Property TextVisible As Boolean
        Public Property FocusCuesEnabled As Boolean
        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub
    End Class

    ''' <summary>An on/off switch: a push-like check box that shows OnText or OffText.</summary>
    Public Class SwitchButton
        Inherits CheckBox
        Private OnTextValue As String = "ON", OffTextValue As String = "OFF"
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property Style As eDotNetBarStyle
        Public Property ValueObject As Object
        Public Event ValueChanged As EventHandler

        Public Sub New()
            Appearance = Appearance.Button
            TextAlign = ContentAlignment.MiddleCenter
            Text = OffTextValue
        End Sub
        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property
        Public Property OnText As String
            Get
                Return OnTextValue
            End Get
            Set(value As String)
                OnTextValue = value
                ShowState()
            End Set
        End Property
        Public Property OffText As String
            Get
                Return OffTextValue
            End Get
            Set(value As String)
                OffTextValue = value
                ShowState()
            End Set
        End Property
        Private Sub ShowState()
            Text = If(Checked, OnTextValue, OffTextValue)
        End Sub
        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            ShowState()
            RaiseEvent ValueChanged(Me, e)
        End Sub
    End Class

    ''' <summary>A combo box whose owner-drawn items show their text.</summary>
    Public Class ComboBoxEx
        Inherits ComboBox
        Public Property Style As eDotNetBarStyle
        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 Then TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
            MyBase.OnDrawItem(e)
        End Sub
    End Class
End Namespace
