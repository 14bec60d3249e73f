' Stand-in for the DevComponents DotNetBar control suite (DevComponents.Editors).
Imports System.ComponentModel
Imports DevComponents.DotNetBar

Namespace DevComponents.Editors
    ''' <summary>An item of a ComboBoxEx; the list shows its Text.</summary>
    Public Class ComboItem
        Inherits Component
        Public Property Text As String
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>The free-text button of an input; only its shortcut is set.</summary>
    Public Class InputButtonSettings
        Public Property Shortcut As eShortcut
    End Class

    ''' <summary>An integer entry: a NumericUpDown whose Value is an Integer kept within MinValue and MaxValue.</summary>
    Public Class IntegerInput
        Inherits NumericUpDown
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property ButtonFreeText As New InputButtonSettings
        Public Property ShowUpDown As Boolean = True
        Public Property MinValue As Integer
            Get
                Return CInt(Minimum)
            End Get
            Set(value As Integer)
                Minimum = value
            End Set
        End Property
        Public Property MaxValue As Integer
            Get
                Return CInt(Maximum)
            End Get
            Set(value As Integer)
                Maximum = value
            End Set
        End Property
        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(value As Integer)
                MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, value))
            End Set
        End Property
        ''' <summary>Setting the text sets the value, as a typed entry does.</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                Dim number As Integer
                MyBase.Text = value
                If Integer.TryParse(value, number) Then Me.Value = number
            End Set
        End Property
    End Class
End Namespace
