''' <summary>
''' Names a visit round and the rooms assigned to it, and raises Text_Changed whenever the name is
''' set. Rooms are persisted as positions in a shared room list, so reading and writing must use the
''' same list in the same order.
''' </summary>
Public Class Visit

    Public Event Text_Changed()

    Private m_ZugeordneteZimmer As New List(Of Zimmer)
    Public ReadOnly Property ZugeordneteZimmer() As List(Of Zimmer)
        Get
            Return m_ZugeordneteZimmer
        End Get
    End Property
    Private m_Bezeichnung As String = ""
    Public Property Bezeichnung() As String
        Get
            Return m_Bezeichnung
        End Get
        Set(ByVal Value As String)
            m_Bezeichnung = Value
            ' Raised on every assignment, even when the value is unchanged.
            RaiseEvent Text_Changed()
        End Set
    End Property
    Public Sub New()

    End Sub
    Sub New(ByVal Nd As System.Xml.XmlNode, ByVal AlleZimmer As List(Of Zimmer))
        m_Bezeichnung = Nd.Attributes("Bezeichnung").Value
        For Each n As System.Xml.XmlNode In Nd.ChildNodes
            If n.Name = "Zimmer" Then
                ' ZimmerID is an index into AlleZimmer, not a room number, and an index outside
                ' the list throws.
                m_ZugeordneteZimmer.Add(AlleZimmer(CInt(n.Attributes("ZimmerID").Value)))
            End If
        Next
    End Sub
    Public Sub XML_Schreiben(ByVal Writer As System.Xml.XmlTextWriter, ByVal AlleZimmer As List(Of Zimmer))
        Writer.WriteAttributeString("Bezeichnung", m_Bezeichnung)
        For Each z As Zimmer In m_ZugeordneteZimmer
            Writer.WriteStartElement("Zimmer")
            ' Each assigned room must be in AlleZimmer, because otherwise IndexOf writes -1 and
            ' that entry fails on load.
            Writer.WriteAttributeString("ZimmerID", AlleZimmer.IndexOf(z).ToString)
            Writer.WriteEndElement()
        Next
    End Sub
End Class
