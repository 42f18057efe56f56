' Orders rooms by ZimmerNummer and shows one room as a list view row reading its number followed
' by its bed count in brackets. That row text is rebuilt whenever the room raises Text_Changed.
Option Strict On
Option Explicit On

Public Class ZimmerComparer
    Implements IComparer(Of Zimmer)
    Public Function Compare(ByVal x As Zimmer, ByVal y As Zimmer) As Integer Implements System.Collections.Generic.IComparer(Of Zimmer).Compare
        ' Uses ZimmerNummer's own CompareTo; neither room may be Nothing.
        Return x.ZimmerNummer.CompareTo(y.ZimmerNummer)
    End Function
End Class

Public Class ZimmerListViewItem
    Inherits ListViewItem
    Private WithEvents m_Zimmer As Zimmer
    Public ReadOnly Property Zimmer() As Zimmer
        Get
            Return m_Zimmer
        End Get
    End Property

    Public Sub New(ByVal Zimmer As Zimmer)
        MyBase.new()
        m_Zimmer = Zimmer
        ' A room numbered 12 with 3 beds reads "12 (3)".
        Me.Text = m_Zimmer.ZimmerNummer & " (" & m_Zimmer.AnzahlBetten & ")"
    End Sub

    Private Sub m_Zimmer_Text_Changed() Handles m_Zimmer.Text_Changed
        Me.Text = m_Zimmer.ZimmerNummer & " (" & m_Zimmer.AnzahlBetten & ")"
    End Sub
End Class
