' Holds the patient search settings: a time range, a finding-selection mode, and the selected
' finding categories, with defaults of current patients and missing-or-empty findings. They are
' stored as three XML attributes, with both modes as integers and the categories joined by "|".
' The XmlNode constructor reads back what Write_Xml writes. Edit lets a dialog work on a copy and
' copies the values back only when the dialog is confirmed with OK.
Imports System.Xml

Public Class SuchEinstellungen
    Private m_SelectedBefunde As New List(Of String)
    Private m_ZeitBereich As SuchEinstellungsZeitbereiche = SuchEinstellungsZeitbereiche.Aktuelle
    Private m_BefundAuswahl As SuchEinstellungsBefundAuswahlen = SuchEinstellungsBefundAuswahlen.FehlendUndLeer

    ''' <summary>
    ''' Returns the live list, so callers can change the selection directly.
    ''' </summary>
    Public ReadOnly Property SelectedBefunde() As List(Of String)
        Get
            Return m_SelectedBefunde
        End Get
    End Property

    Public Property ZeitBereich() As SuchEinstellungsZeitbereiche
        Get
            Return m_ZeitBereich
        End Get
        Set(ByVal Value As SuchEinstellungsZeitbereiche)
            m_ZeitBereich = Value
        End Set
    End Property

    Public Property BefundAuswahl() As SuchEinstellungsBefundAuswahlen
        Get
            Return m_BefundAuswahl
        End Get
        Set(ByVal Value As SuchEinstellungsBefundAuswahlen)
            m_BefundAuswahl = Value
        End Set
    End Property

    Public Sub New()
    End Sub

    Public Sub New(ByVal Nd As XmlNode)
        ' All three attributes must be present; the stored integers are converted back to the enum
        ' types.
        m_ZeitBereich = CInt(Nd.Attributes("ZeitBereich").Value)
        m_BefundAuswahl = CInt(Nd.Attributes("BefundAuswahl").Value)
        Dim Selected As String = Nd.Attributes("Befunde").Value
        ' An empty attribute yields a single empty category, and a category name that contains "|"
        ' is read back as several.
        Dim SelectedArray() As String = Selected.Split("|"c)
        For Each Auswahl In SelectedArray
            m_SelectedBefunde.Add(Auswahl)
        Next
    End Sub

    Public Sub New(ByVal Einstellungen As SuchEinstellungen)
        m_ZeitBereich = Einstellungen.ZeitBereich
        m_BefundAuswahl = Einstellungen.BefundAuswahl
        For Each Auswahl In Einstellungen.SelectedBefunde
            m_SelectedBefunde.Add(Auswahl)
        Next
    End Sub

    ''' <summary>
    ''' Writes attributes only, so the caller must already have started the element that receives
    ''' them.
    ''' </summary>
    Public Sub Write_Xml(ByVal Writer As XmlTextWriter)
        Writer.WriteAttributeString("ZeitBereich", CInt(m_ZeitBereich).ToString)
        Writer.WriteAttributeString("BefundAuswahl", CInt(m_BefundAuswahl).ToString)
        Writer.WriteAttributeString("Befunde", Join(m_SelectedBefunde.ToArray, "|"))
    End Sub

    ''' <summary>
    ''' Overwrites this instance in place, so code holding this object or its SelectedBefunde list
    ''' sees the new values.
    ''' </summary>
    Public Sub ReadValues(ByVal Original As SuchEinstellungen)
        m_ZeitBereich = Original.ZeitBereich
        m_BefundAuswahl = Original.BefundAuswahl
        m_SelectedBefunde.Clear()
        For Each Auswahl In Original.SelectedBefunde
            m_SelectedBefunde.Add(Auswahl)
        Next
    End Sub

    ''' <summary>
    ''' Returns True only when the dialog ends with OK. Cancelling leaves these settings untouched,
    ''' because only the copy was edited.
    ''' </summary>
    Public Function Edit() As Boolean
        Dim Neu As New SuchEinstellungen(Me)
        Using Dlg As New frm_SpezialSuche(Neu)
            If Dlg.ShowDialog = DialogResult.OK Then
                ReadValues(Neu)
                Return True
            Else
                Return False
            End If
        End Using
    End Function

End Class
