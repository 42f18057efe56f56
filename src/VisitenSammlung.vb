''' <summary>
''' Owns the ward's room list, the visit rounds that point into it, and which round is current. It
''' saves all three to XML and restores them in a fixed order. The copy constructor builds new room
''' and round objects, and a room shared by several rounds stays shared in the copy.
''' </summary>
Public Class VisitenSammlung
    Private m_AktuelleVisite As Visit
    Public Property AktuelleVisite() As Visit
        Get
            Return m_AktuelleVisite
        End Get
        Set(ByVal Value As Visit)
            m_AktuelleVisite = Value
        End Set
    End Property
    Private m_Visiten As New List(Of Visit)
    Public ReadOnly Property Visiten() As List(Of Visit)
        Get
            Return m_Visiten
        End Get
    End Property
    Private m_AlleZimmer As New List(Of Zimmer)
    Public ReadOnly Property AlleZimmer() As List(Of Zimmer)
        Get
            Return m_AlleZimmer
        End Get
    End Property
    ''' <summary>
    ''' A new collection starts with one round named Visite1 as the current round and no rooms.
    ''' </summary>
    Public Sub New()
        Dim Vis As New Visit
        Vis.Bezeichnung = "Visite1"
        m_Visiten.Add(Vis)
        m_AktuelleVisite = Vis
    End Sub
    ''' <summary>
    ''' Rooms must be loaded before the rounds, because each Visit resolves its room indices against
    ''' m_AlleZimmer. Without an AktuelleVisite element the current round stays Nothing.
    ''' </summary>
    Sub New(ByVal Node As System.Xml.XmlNode)
        For Each n As System.Xml.XmlNode In Node.ChildNodes
            If n.Name = "AlleZimmer" Then
                For Each z As System.Xml.XmlNode In n.ChildNodes
                    If z.Name = "Zimmer" Then
                        m_AlleZimmer.Add(New Zimmer(z.Attributes("ZimmerNummer").Value, CInt(z.Attributes("AnzahlBetten").Value)))
                    End If
                Next
                Exit For
            End If
        Next
        For Each n As System.Xml.XmlNode In Node.ChildNodes
            If n.Name = "Visiten" Then
                For Each v As System.Xml.XmlNode In n.ChildNodes
                    If v.Name = "Visite" Then
                        m_Visiten.Add(New Visit(v, m_AlleZimmer))
                    End If
                Next
                Exit For
            End If
        Next
        For Each n As System.Xml.XmlNode In Node.ChildNodes
            If n.Name = "AktuelleVisite" Then
                ' Idx is a position in the loaded rounds, and a value outside the list throws.
                m_AktuelleVisite = m_Visiten(CInt(n.Attributes("Idx").Value))
                Exit For
            End If
        Next
    End Sub
    Public Sub Write_XML(ByVal Writer As System.Xml.XmlTextWriter)
        Writer.WriteStartElement("AlleZimmer")
        For Each z As Zimmer In m_AlleZimmer
            Writer.WriteStartElement("Zimmer")
            Writer.WriteAttributeString("ZimmerNummer", z.ZimmerNummer)
            Writer.WriteAttributeString("AnzahlBetten", z.AnzahlBetten.ToString)
            Writer.WriteEndElement()
        Next
        Writer.WriteEndElement()
        Writer.WriteStartElement("Visiten")
        For Each v As Visit In m_Visiten
            Writer.WriteStartElement("Visite")
            v.XML_Schreiben(Writer, m_AlleZimmer)
            Writer.WriteEndElement()
        Next
        Writer.WriteEndElement()
        Writer.WriteStartElement("AktuelleVisite")
        ' IndexOf gives -1 when the current round is not in the list, and such a file then fails
        ' at the Idx lookup on reload.
        Writer.WriteAttributeString("Idx", m_Visiten.IndexOf(m_AktuelleVisite).ToString)
        Writer.WriteEndElement()
    End Sub
    ''' <summary>
    ''' Rooms are copied first so each copied round can map its rooms by position. If the source has
    ''' rooms [101, 102] and a round uses 102, IndexOf yields 1 and the copy uses the new room at
    ''' position 1. The current round is mapped the same way, so it must be one of the source's
    ''' rounds.
    ''' </summary>
    Sub New(ByVal Sammlung As VisitenSammlung)
        For Each z As Zimmer In Sammlung.AlleZimmer
            m_AlleZimmer.Add(New Zimmer(z.ZimmerNummer, z.AnzahlBetten))
        Next
        For Each v As Visit In Sammlung.Visiten
            Dim NeueVisite As New Visit
            NeueVisite.Bezeichnung = v.Bezeichnung
            For Each z As Zimmer In v.ZugeordneteZimmer
                NeueVisite.ZugeordneteZimmer.Add(m_AlleZimmer(Sammlung.AlleZimmer.IndexOf(z)))
            Next
            m_Visiten.Add(NeueVisite)
        Next
        m_AktuelleVisite = m_Visiten(Sammlung.Visiten.IndexOf(Sammlung.AktuelleVisite))
    End Sub
End Class
