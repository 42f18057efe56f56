' Holds one labelled number entry of a FonFaxListe, loaded from and written to the XML attributes
' Bezeichnung and Nummer. Setters trim their input and report a change to the parent list only
' when the trimmed value differs. New-item validation is passed on to the parent.
Option Strict On
Option Explicit On

Imports System.Xml

Public Class FonFax
    Inherits ChangeListItem

    Private m_Bezeichnung As String = ""
    Private m_Nummer As String = ""
    Private m_Parent As FonFaxListe

    Public Sub New(ByVal Parent As FonFaxListe)
        m_Parent = Parent
        ' New entries default to the label Telefon and an empty number, so IsEmpty stays true
        ' until a number is set.
        m_Bezeichnung = "Telefon"
    End Sub

    Public Sub New(ByVal Parent As FonFaxListe, ByVal Nd As XmlNode)
        m_Parent = Parent
        m_Bezeichnung = Nd.Attributes.ItemOf("Bezeichnung").Value
        m_Nummer = Nd.Attributes.ItemOf("Nummer").Value
    End Sub

    ''' <summary>
    ''' Writes attributes only, so the caller must already have opened the element.
    ''' </summary>
    Public Sub Write_XML(ByVal Writer As System.Xml.XmlTextWriter)
        Writer.WriteAttributeString("Bezeichnung", m_Bezeichnung)
        Writer.WriteAttributeString("Nummer", m_Nummer)
    End Sub

    Public Property Bezeichnung() As String
        Get
            Return m_Bezeichnung
        End Get
        Set(ByVal value As String)
            If m_Bezeichnung <> value.Trim Then
                m_Bezeichnung = value.Trim
                m_Parent.RaiseChanged("Bezeichnung")
            End If
        End Set
    End Property

    Public Property Nummer() As String
        Get
            Return m_Nummer
        End Get
        Set(ByVal value As String)
            If m_Nummer <> value.Trim Then
                m_Nummer = value.Trim
                m_Parent.RaiseChanged("Nummer")
            End If
        End Set
    End Property

    Public Overrides Sub ValidateForNewItem()
        m_Parent.ValidateForNewItem
    End Sub

    Public Overrides Function CreateControl() As IEditorControlItem
        Return New FonFaxEditorItem(Me)
    End Function

    Public Overrides Function IsEmpty() As Boolean
        If m_Bezeichnung = "" OrElse m_Nummer = "" Then Return True
        Return False
    End Function
End Class
