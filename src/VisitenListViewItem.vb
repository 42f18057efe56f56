''' <summary>
''' A ListView row wraps a Visit, showing its Bezeichnung as the row text and keeping that text
''' current through the visit's Text_Changed event.
''' </summary>
Public Class VisitenListViewItem
    Inherits ListViewItem
    Private WithEvents m_Visite As Visit
    Public ReadOnly Property Visite() As Visit
        Get
            Return m_Visite
        End Get
    End Property

    Public Sub New(ByVal Visite As Visit)
        MyBase.new()
        ' Assigning the WithEvents field is what subscribes this item to the visit's events.
        m_Visite = Visite
        Me.Text = m_Visite.Bezeichnung
    End Sub

    ''' <summary>
    ''' Only the Text_Changed event refreshes the shown Bezeichnung.
    ''' </summary>
    Private Sub m_Visite_Text_Changed() Handles m_Visite.Text_Changed
        Me.Text = m_Visite.Bezeichnung
    End Sub

End Class
