' Lays out colour strings one per line.
Imports System
Imports System.Collections.Generic
Imports System.Drawing

Public Class ColorStringLineGroup
    Inherits ColorStringGroup

#Region "Constructors"

    Public Sub New(ByVal Font As Font)
        MyBase.New(Font)
    End Sub

#End Region

#Region "Methods (public)"

    ''' <summary>
    ''' Creates one WordLine per string, in m_Strings order, each holding the whole text as a single
    ''' word. Lines are not split to fit Width.
    ''' </summary>
    Public Overrides Sub CreateLines(ByVal g As System.Drawing.Graphics, ByVal BaseFont As System.Drawing.Font, ByVal Width As Single, ByVal MaxSize As System.Drawing.SizeF)
        m_Lines = New List(Of WordLine)
        For Each CS As ColorString In m_Strings
            Dim NextLine As WordLine = New WordLine()
            m_Lines.Add(NextLine)
            NextLine.AddWord(New ColorStringWord(CS.Text, CS))

        Next

    End Sub

#End Region

End Class
