' Stand-in for Word's interop assembly (Microsoft.Office.Interop.Word): Word is not on this machine.
' A table is a stretch of the text in which every cell ends with a cell mark, row by row.

Public Enum WdLineStyle
    wdLineStyleNone = 0
End Enum

Public Enum WdAutoFitBehavior
    wdAutoFitContent = 1
End Enum

Public Class Tables
    Private ReadOnly m_Doc As Document

    Friend Sub New(ByVal Doc As Document)
        m_Doc = Doc
    End Sub

    ''' <summary>
    ''' An empty table in front of the paragraph that holds the range's start.
    ''' </summary>
    Public Function Add(ByVal Range As Range, ByVal NumRows As Integer, ByVal NumColumns As Integer) As Table
        Dim Start As Integer = Range.Start
        Do While Start > 0 AndAlso m_Doc.Zeichen(Start - 1).Wert <> vbCr AndAlso m_Doc.Zeichen(Start - 1).Wert <> Document.Zellende
            Start -= 1
        Loop
        Dim Tabelle As New Table(New Range(m_Doc, Start, Start), NumRows, NumColumns)
        m_Doc.Ersetzen(Tabelle.Bereich, New String(Document.Zellende, NumRows * NumColumns))
        m_Doc.Tabellen.Add(Tabelle)
        Return Tabelle
    End Function
End Class

''' <summary>
''' New tables have single lines around every cell and columns of equal width, as in Word.
''' </summary>
Public Class Table
    Friend ReadOnly Bereich As Range
    Private ReadOnly m_Zeilen As Integer
    Private ReadOnly m_Spalten As Integer
    Private ReadOnly m_Borders As New Borders
    Private m_Anpassen As Boolean = False

    Friend Sub New(ByVal Bereich As Range, ByVal Zeilen As Integer, ByVal Spalten As Integer)
        Me.Bereich = Bereich
        m_Zeilen = Zeilen
        m_Spalten = Spalten
    End Sub

    Public ReadOnly Property Range() As Range
        Get
            Return New Range(Bereich.Doc, Bereich.Start, Bereich.Ende)
        End Get
    End Property

    Public ReadOnly Property Borders() As Borders
        Get
            Return m_Borders
        End Get
    End Property

    ''' <summary>
    ''' Row and Column count from 1; the cell's range ends in front of its cell mark.
    ''' </summary>
    Public Function Cell(ByVal Row As Integer, ByVal Column As Integer) As Cell
        Dim Marken As List(Of Integer) = Zellmarken()
        Dim Nr As Integer = (Row - 1) * m_Spalten + Column - 1
        Return New Cell(New Range(Bereich.Doc, Zellanfang(Marken, Nr), Marken(Nr)))
    End Function

    ''' <summary>
    ''' wdAutoFitContent makes each column as wide as its longest text.
    ''' </summary>
    Public Sub AutoFitBehavior(ByVal Behavior As WdAutoFitBehavior)
        m_Anpassen = (Behavior = WdAutoFitBehavior.wdAutoFitContent)
    End Sub

    ''' <summary>
    ''' Cell Nr (from 0, row by row) begins behind the mark of the cell before it.
    ''' </summary>
    Private Function Zellanfang(ByVal Marken As List(Of Integer), ByVal Nr As Integer) As Integer
        Return If(Nr = 0, Bereich.Start, Marken(Nr - 1) + 1)
    End Function

    Private Function Zellmarken() As List(Of Integer)
        Dim Marken As New List(Of Integer)
        For i As Integer = Bereich.Start To Bereich.Ende - 1
            If Bereich.Doc.Zeichen(i).Wert = Document.Zellende Then Marken.Add(i)
        Next
        Return Marken
    End Function

    ''' <summary>
    ''' One line a row: the cells' right edges and lines, then the cells' text. Widths are in
    ''' twips, 9000 for the whole table or 140 a character and 216 of gap for fitted columns.
    ''' </summary>
    Friend Sub Schreiben(ByVal Rtf As Text.StringBuilder)
        Dim Doc As Document = Bereich.Doc
        Dim Marken As List(Of Integer) = Zellmarken()
        Dim Breiten(m_Spalten - 1) As Integer
        For Nr As Integer = 0 To Marken.Count - 1
            Dim Laenge As Integer = Marken(Nr) - Zellanfang(Marken, Nr)
            Breiten(Nr Mod m_Spalten) = If(m_Anpassen, Math.Max(Breiten(Nr Mod m_Spalten), Laenge * 140 + 216), 9000 \ m_Spalten)
        Next
        For Zeile As Integer = 0 To m_Zeilen - 1
            Rtf.Append("\trowd\trgaph108")
            Dim Rand As Integer = 0
            For Spalte As Integer = 0 To m_Spalten - 1
                Rtf.Append(Linie("t", Zeile = 0)).Append(Linie("l", Spalte = 0))
                Rtf.Append(Linie("b", Zeile = m_Zeilen - 1)).Append(Linie("r", Spalte = m_Spalten - 1))
                Rand += Breiten(Spalte)
                Rtf.Append("\cellx").Append(Rand)
            Next
            For Spalte As Integer = 0 To m_Spalten - 1
                Dim Nr As Integer = Zeile * m_Spalten + Spalte
                Rtf.Append("\pard\intbl").Append(Doc.Absatzformat(Marken(Nr))).Append(Doc.Laeufe(Zellanfang(Marken, Nr), Marken(Nr))).Append("\cell")
            Next
            Rtf.Append("\row").Append(vbCrLf)
        Next
    End Sub

    ''' <summary>
    ''' The line on one side of a cell: an outside line at the table's edge, else an inside one.
    ''' </summary>
    Private Function Linie(ByVal Seite As String, ByVal AmRand As Boolean) As String
        If If(AmRand, m_Borders.Aussen, m_Borders.Innen) Then Return "\clbrdr" & Seite & "\brdrs\brdrw10"
        Return ""
    End Function
End Class

''' <summary>
''' Any line style but wdLineStyleNone draws a single line.
''' </summary>
Public Class Borders
    Friend Innen As Boolean = True
    Friend Aussen As Boolean = True

    Public WriteOnly Property InsideLineStyle() As WdLineStyle
        Set(ByVal value As WdLineStyle)
            Innen = (value <> WdLineStyle.wdLineStyleNone)
        End Set
    End Property

    Public WriteOnly Property OutsideLineStyle() As WdLineStyle
        Set(ByVal value As WdLineStyle)
            Aussen = (value <> WdLineStyle.wdLineStyleNone)
        End Set
    End Property
End Class

Public Class Cell
    Private ReadOnly m_Range As Range

    Friend Sub New(ByVal Range As Range)
        m_Range = Range
    End Sub

    Public ReadOnly Property Range() As Range
        Get
            Return m_Range
        End Get
    End Property
End Class
