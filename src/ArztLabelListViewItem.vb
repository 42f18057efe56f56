' Shows one ArztLabel as a list view row and keeps that row in step with the label. The row text
' is the label's KurzText and the image index comes from its Geschlecht. A Changed event on the
' label refreshes the text and the icon, and a Remove event takes the row out of its list view.
Option Strict On
Option Explicit On

Public Class ArztLabelListViewItem
    Inherits ListViewItem
    Private WithEvents m_Lbl As ArztLabel
    Public ReadOnly Property Lbl() As ArztLabel
        Get
            Return m_Lbl
        End Get
    End Property

    Public Sub New(ByVal Lbl As ArztLabel)
        MyBase.new()
        m_Lbl = Lbl
        Text = Lbl.KurzText

        ' Maps maennlich to image 0, weiblich to 1, and any other value to 2.
        Select Case Lbl.Geschlecht
            Case Geschlechter.maennlich
                Me.ImageIndex = 0
            Case Geschlechter.weiblich
                Me.ImageIndex = 1
            Case Else
                Me.ImageIndex = 2
        End Select
    End Sub

    ''' <summary>
    ''' Repeats the constructor's text and icon mapping, so a change to one of them must be made in
    ''' both.
    ''' </summary>
    Private Sub m_Lbl_Changed() Handles m_Lbl.Changed
        Me.Text = m_Lbl.KurzText
        Select Case m_Lbl.Geschlecht
            Case Geschlechter.maennlich
                Me.ImageIndex = 0
            Case Geschlechter.weiblich
                Me.ImageIndex = 1
            Case Else
                Me.ImageIndex = 2
        End Select
    End Sub

    Private Sub m_Lbl_Remove() Handles m_Lbl.Remove
        Me.Remove()
    End Sub
End Class
