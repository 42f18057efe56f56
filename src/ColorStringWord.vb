''' <summary>
''' One word of a ColorString, drawn in the colour of the string it came from.
''' </summary>
Public Class ColorStringWord

#Region "Fields"

    Public Text As String
    Public Source As ColorString

    ''' <summary>
    ''' Space the word takes on its line, including the space after it. Stays 0 unless CreateLines
    ''' measures the word.
    ''' </summary>
    Public Width As Single = 0

    ''' <summary>
    ''' Offset from the start of the line; set by WordLine.AddWord.
    ''' </summary>
    Public Left As Single = 0

    ''' <summary>
    ''' Words are measured and drawn without GDI+ padding, with trailing spaces counted, so that
    ''' measured words line up when drawn one after another.
    ''' </summary>
    Friend Shared ReadOnly Format As StringFormat = CreateFormat()

#End Region

#Region "Constructors"

    Public Sub New(ByVal Text As String, ByVal Source As ColorString)
        Me.Text = Text
        Me.Source = Source
    End Sub

#End Region

#Region "Methods (public)"

    ''' <summary>
    ''' Sets Width to the word followed by one space, e.g. "Fieber " rather than "Fieber".
    ''' </summary>
    Public Sub Measure(ByVal g As Graphics, ByVal Font As Font, ByVal MaxSize As SizeF)
        Width = g.MeasureString(Text & " ", Font, MaxSize, Format).Width
    End Sub

    Public Sub Print(ByVal g As Graphics, ByVal Font As Font, ByVal LineLeft As Single, ByVal Top As Single)
        Using Brush As New SolidBrush(Source.Color)
            g.DrawString(Text, Font, Brush, LineLeft + Left, Top, Format)
        End Using
    End Sub

#End Region

#Region "Methods (private)"

    Private Shared Function CreateFormat() As StringFormat
        Dim Result As StringFormat = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
        Result.FormatFlags = Result.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces Or StringFormatFlags.NoWrap
        Return Result
    End Function

#End Region

End Class
