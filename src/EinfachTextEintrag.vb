' Holds one text entry of an EinfachTextEintragsListe and reads and writes it as a "Text" XML
' attribute. Each edit is reported back to the owning list, which raises a "Text" change and then
' decides whether a fresh blank entry is needed.
Imports System.Xml
Public Class EinfachTextEintrag
    Inherits ChangeListItem

    Private m_Text As String = ""
    Private m_Parent As EinfachTextEintragsListe

    Public Sub New(Parent As EinfachTextEintragsListe)
        MyBase.new()
        m_Parent = Parent

    End Sub
    Public Sub New(Parent As EinfachTextEintragsListe, Nd As XmlNode)
        MyBase.New()
        m_Parent = Parent
        m_Text = Nd.Attributes("Text").Value
    End Sub

    Public Sub Write_XML(Writer As XmlTextWriter)
        Writer.WriteAttributeString("Text", m_Text)
    End Sub
    
    Public Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            ' Every assignment strips surrounding spaces, so "  Wert " is stored as "Wert".
            m_Text = value.Trim
        End Set
    End Property
    Public Sub ValidateText()
        'Ein nach an Text verändert hat
        m_Parent.RaiseChanged("Text")

        'Bei Änderung eines Textes die Möglichkeit erstellen
        'Einen weiteren Text hinzuzufügen
        m_Parent.ValidateForNewItem()
    End Sub
    Public Overrides Function IsEmpty() As Boolean
        ' Trims again because the XML constructor stores the attribute untrimmed, so an attribute
        ' holding only spaces still counts as empty.
        If m_Text.Trim = "" Then Return True Else Return False
    End Function

    Public Overrides Function CreateControl() As IEditorControlItem
        Return New EinfachTextEintragEditorItem(Me)
    End Function
    Public Overrides Sub ValidateForNewItem()
        m_Parent.ValidateForNewItem()
    End Sub
End Class
