''' <summary>
''' Pairs a text with a display color and an optional key. ParsedDate parses the text only on first
''' request and then keeps the result.
''' </summary>
Public Class ColorString
    Public Color As Color
    Public Text As String
    Public Key As String

    Private m_ParsedDate As ParsedDate = Nothing

    Public ReadOnly Property ParsedDate() As ParsedDate
        Get
            ' The parse is made once, so changing the public Text field afterwards does not update
            ' ParsedDate.
            If m_ParsedDate Is Nothing Then m_ParsedDate = New ParsedDate(Text)
            Return m_ParsedDate
        End Get
    End Property
    Public Sub New(ByVal Text As String)
        Me.New(Text, ColorLib.NormalColor)
    End Sub
    Public Sub New(ByVal Text As String, ByVal Color As Color)
        Me.Text = Text
        Me.Color = Color
    End Sub
    Public Sub New(ByVal Text As String, ByVal Color As Color, ByVal Key As String)
        Me.Text = Text
        Me.Color = Color
        Me.Key = Key
    End Sub
End Class
