' Stand-in for Word's interop assembly (Microsoft.Office.Interop.Word): Word is not on this machine.
' A document is a list of characters with their formatting. Ranges, bookmarks and tables are
' positions in that list that follow every change of the text.

''' <summary>
''' Paragraphs end with vbCr, as in Word; inside a table every cell ends with a cell mark.
''' </summary>
Public Class Document
    Friend Const Zellende As Char = ChrW(7)

    Friend ReadOnly Zeichen As New List(Of Zeichen)
    Friend ReadOnly Bereiche As New List(Of Range)
    Friend ReadOnly Tabellen As New List(Of Table)
    Private ReadOnly m_Bookmarks As Bookmarks

    Friend Sub New(ByVal Vorlage As String)
        m_Bookmarks = New Bookmarks(Me)
        Vorlage = Absaetze(Vorlage)
        ' Word keeps a last paragraph mark that text can be written in front of.
        If Not Vorlage.EndsWith(vbCr) Then Vorlage &= vbCr
        ' Split keeps the captured names at the odd places, e.g. "a{{B}}c" gives "a", "B", "c".
        Dim Teile As String() = Text.RegularExpressions.Regex.Split(Vorlage, "\{\{(\w+)\}\}")
        For i As Integer = 0 To Teile.Length - 1
            If i Mod 2 = 1 Then
                m_Bookmarks.Add(Teile(i), New Range(Me, Zeichen.Count, Zeichen.Count))
            Else
                Zeichen.AddRange(From c As Char In Teile(i) Select New Zeichen(c))
            End If
        Next
    End Sub

    Public ReadOnly Property Bookmarks() As Bookmarks
        Get
            Return m_Bookmarks
        End Get
    End Property

    Public Function Range(ByVal Start As Integer, ByVal [End] As Integer) As Range
        Return New Range(Me, Start, [End])
    End Function

#Region "Text"

    ''' <summary>
    ''' Line breaks of any kind become paragraph marks.
    ''' </summary>
    Private Shared Function Absaetze(ByVal Text As String) As String
        Return Text.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
    End Function

    ''' <summary>
    ''' Replaces the writer's text, which then covers the new text. Every other range keeps a
    ''' place up to the writer's start, moves with the text after the writer's end, and goes to
    ''' the start from inside the old text. So a zero-length bookmark stays in front of text
    ''' written at its place.
    ''' </summary>
    Friend Sub Ersetzen(ByVal Schreiber As Range, ByVal Text As String)
        Dim Neu As String = Absaetze(Text)
        Dim S As Integer = Schreiber.Start
        Dim E As Integer = Schreiber.Ende
        Zeichen.RemoveRange(S, E - S)
        Zeichen.InsertRange(S, From c As Char In Neu Select New Zeichen(c))
        For Each Bereich As Range In Bereiche
            If Bereich IsNot Schreiber Then Bereich.Verschieben(S, E, Neu.Length - (E - S))
        Next
        Schreiber.Setzen(S, S + Neu.Length)
    End Sub

    ''' <summary>
    ''' Positions of the marks that end the paragraphs touched by Von..Bis, at least the one of
    ''' the paragraph that holds Von.
    ''' </summary>
    Friend Function Absatzmarken(ByVal Von As Integer, ByVal Bis As Integer) As List(Of Integer)
        Dim Marken As New List(Of Integer)
        For i As Integer = Von To Zeichen.Count - 1
            If Zeichen(i).Wert = vbCr OrElse Zeichen(i).Wert = Zellende Then
                Marken.Add(i)
                If i >= Bis - 1 Then Exit For
            End If
        Next
        Return Marken
    End Function

#End Region

#Region "RTF"

    ''' <summary>
    ''' Writes the document as RTF, one paragraph or table row a line.
    ''' </summary>
    Public Sub SaveAs(ByVal FileName As String)
        Dim Rtf As New Text.StringBuilder("{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fswiss Arial;}{\f1\fnil Symbol;}}" & vbCrLf)
        Dim i As Integer = 0
        Do While i < Zeichen.Count
            Dim Tabelle As Table = Tabellen.Find(Function(T) T.Bereich.Start = i)
            If Tabelle IsNot Nothing Then
                Tabelle.Schreiben(Rtf)
                i = Tabelle.Bereich.Ende
            Else
                Dim Marke As Integer = Zeichen.FindIndex(i, Function(Z) Z.Wert = vbCr)
                Rtf.Append("\pard").Append(Absatzformat(Marke)).Append(Laeufe(i, Marke)).Append("\par").Append(vbCrLf)
                i = Marke + 1
            End If
        Loop
        Rtf.Append("}")
        IO.File.WriteAllText(FileName, Rtf.ToString, Text.Encoding.ASCII)
    End Sub

    ''' <summary>
    ''' The paragraph's format is kept on its mark.
    ''' </summary>
    Friend Function Absatzformat(ByVal Marke As Integer) As String
        Dim Format As String = ""
        If Zeichen(Marke).AbstandVor > 0 Then Format &= "\sb" & CInt(Zeichen(Marke).AbstandVor * 20)
        ' After a group the text follows directly, after a control word a space ends the word.
        If Zeichen(Marke).Aufzaehlung Then
            Return Format & "\fi-360\li360{\*\pn\pnlvlblt\pnf1\pnindent360{\pntxtb\'b7}}{\pntext\f1\'b7\tab}"
        End If
        Return Format & " "
    End Function

    ''' <summary>
    ''' The text Von..Bis with a group "{\b ...}" for every bold run. Characters outside ASCII are
    ''' written as "\uN?".
    ''' </summary>
    Friend Function Laeufe(ByVal Von As Integer, ByVal Bis As Integer) As String
        Dim Rtf As New Text.StringBuilder
        For i As Integer = Von To Bis - 1
            Dim Z As Zeichen = Zeichen(i)
            If Z.Fett AndAlso (i = Von OrElse Not Zeichen(i - 1).Fett) Then Rtf.Append("{\b ")
            Dim Code As Integer = AscW(Z.Wert)
            If Z.Wert = vbCr Then
                Rtf.Append("\par ")
            ElseIf Z.Wert = "\"c OrElse Z.Wert = "{"c OrElse Z.Wert = "}"c Then
                Rtf.Append("\").Append(Z.Wert)
            ElseIf Code < 128 Then
                Rtf.Append(Z.Wert)
            Else
                Rtf.Append("\u").Append(If(Code > 32767, Code - 65536, Code)).Append("?")
            End If
            If Z.Fett AndAlso (i = Bis - 1 OrElse Not Zeichen(i + 1).Fett) Then Rtf.Append("}")
        Next
        Return Rtf.ToString
    End Function

#End Region

End Class

''' <summary>
''' One character of the text with its formatting; the paragraph's format sits on its mark.
''' </summary>
Friend Class Zeichen
    Public Wert As Char
    Public Fett As Boolean
    Public Aufzaehlung As Boolean
    Public AbstandVor As Single

    Public Sub New(ByVal Wert As Char)
        Me.Wert = Wert
    End Sub
End Class
