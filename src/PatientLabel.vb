' Holds the lightweight per-patient data used in lists: identifier, short text, sex, discharge
' date, room, bed, sort number and a flag. Setters report edits to the owning provider, and only
' short text and sex raise Changed, and only on an actual change. Instances are built either from
' an identifier or from an XML node whose attributes match those written by Write_XML; SetActive
' hands selection to the provider.
Imports System.Xml
Imports System.Drawing

Public Class PatientLabel
    Implements ILabel, IPatientDisplayElement
    Public Event Changed() Implements ILabel.Changed
    Public Event Remove() Implements ILabel.Remove
    ''' <summary>
    ''' Setters mark this provider as changed; the ID setter never does, and KurzText and Geschlecht
    ''' only on an actual change.
    ''' </summary>
    Private m_Provider As PatientProvider
    Private m_ID As String = ""
    ''' <summary>
    ''' Nothing gives Date.MinValue, which Patient treats as not yet discharged.
    ''' </summary>
    Private m_Entlassungsdatum As Date = Nothing
    Private m_Zimmernummer As String = ""
    Private m_Bettnummer As Integer = 0
    Private m_BettSortnummer As Integer = 0
    Private m_Erhalten As Boolean = False
    Private m_KurzText As String = ""
    Private m_Geschlecht As Geschlechter = Geschlechter.maennlich

    Public Function CreateClone() As PatientLabel
        ' The clone gets its own new provider, so assigning its values through the setters marks
        ' that provider as changed, not the original's.
        Dim PL As New PatientLabel(New PatientProvider("jaja"), m_ID)
        With PL
            .Entlassungsdatum = m_Entlassungsdatum
            .Zimmernummer = m_Zimmernummer
            .Bettnummer = m_Bettnummer
            .BettSortnummer = m_BettSortnummer
            .Erhalten = m_Erhalten
            .KurzText = m_KurzText
            .Geschlecht = m_Geschlecht
        End With
        Return PL
    End Function
    ''' <summary>
    ''' Goes through the setters, so this label's provider is marked changed and Changed may fire
    ''' for the short text and the sex.
    ''' </summary>
    Public Sub ReadValues(ByVal Original As PatientLabel)
        With Original
            Me.Entlassungsdatum = .Entlassungsdatum
            Me.Zimmernummer = .Zimmernummer
            Me.Bettnummer = .Bettnummer
            Me.BettSortnummer = .BettSortnummer
            Me.Erhalten = Original.Erhalten
            Me.KurzText = Original.KurzText
            Me.Geschlecht = Original.Geschlecht
        End With
    End Sub

#Region "Properties"
    Public Property ID() As String
        Get
            Return m_ID
        End Get
        Set(ByVal value As String)
            m_ID = value
        End Set
    End Property
    Public Property Entlassungsdatum() As Date
        Get
            Return m_Entlassungsdatum
        End Get
        Set(ByVal value As Date)
            m_Entlassungsdatum = value
            m_Provider.Geaendert = True
        End Set
    End Property
    Public Property Zimmernummer() As String
        Get
            Return m_Zimmernummer
        End Get
        Set(ByVal value As String)
            m_Zimmernummer = value.Trim
            m_Provider.Geaendert = True
        End Set
    End Property
    Public Property Bettnummer() As Integer
        Get
            Return m_Bettnummer
        End Get
        Set(ByVal value As Integer)
            m_Bettnummer = value
            m_Provider.Geaendert = True
        End Set
    End Property
    Public Property BettSortnummer() As Integer
        Get
            Return m_BettSortnummer
        End Get
        Set(ByVal value As Integer)
            m_BettSortnummer = value
            m_Provider.Geaendert = True
        End Set
    End Property
    Public Property Erhalten() As Boolean
        Get
            Return m_Erhalten
        End Get
        Set(ByVal value As Boolean)
            m_Erhalten = value
            m_Provider.Geaendert = True
        End Set
    End Property
    Public Property KurzText() As String Implements ILabel.KurzText
        Get
            Return m_KurzText
        End Get
        Set(ByVal value As String)
            If m_KurzText <> value.Trim Then
                m_KurzText = value.Trim
                m_Provider.Geaendert = True
                RaiseEvent Changed()
            End If
        End Set
    End Property
    Public Property Geschlecht() As Geschlechter Implements ILabel.Geschlecht
        Get
            Return m_Geschlecht
        End Get
        Set(ByVal value As Geschlechter)
            If m_Geschlecht <> value Then
                m_Geschlecht = value
                m_Provider.Geaendert = True
                RaiseEvent Changed()
            End If
        End Set
    End Property
    Public Function ThumbNail() As Image
        ' Any value other than the two named ones falls back to the neutral image.
        If m_Geschlecht = Geschlechter.maennlich Then
            Return My.Resources.Mann
        ElseIf m_Geschlecht = Geschlechter.weiblich Then
            Return My.Resources.Frau
        Else
            Return My.Resources.unpers
        End If
    End Function

#End Region

    Public Sub New(ByVal Provider As PatientProvider, ByVal ID As String)
        MyBase.New()
        m_Provider = Provider
        m_ID = ID
    End Sub
    ''' <summary>
    ''' Each attribute written by Write_XML must be present, or reading fails; the discharge date is
    ''' converted from its text form, so it has to parse in the culture that Date.ToString wrote it
    ''' in.
    ''' </summary>
    Public Sub New(ByVal Provider As PatientProvider, ByVal Nd As XmlNode)
        MyBase.New()
        m_Provider = Provider
        m_ID = Nd.Attributes("ID").Value
        m_KurzText = Nd.Attributes("KT").Value
        m_Geschlecht = CInt(Nd.Attributes("G").Value)
        m_Entlassungsdatum = Nd.Attributes("ED").Value
        m_Zimmernummer = Nd.Attributes("ZNr").Value
        m_Bettnummer = CInt(Nd.Attributes("BNr").Value)
        m_BettSortnummer = CInt(Nd.Attributes("BSNr").Value)
        m_Erhalten = CBool(Nd.Attributes("E").Value)
    End Sub

    ''' <summary>
    ''' Writes attributes only, so the caller must already have opened the element; the names match
    ''' those read by the XML constructor.
    ''' </summary>
    Public Sub Write_XML(ByVal Writer As XmlTextWriter)
        Writer.WriteAttributeString("ID", m_ID)
        Writer.WriteAttributeString("KT", m_KurzText)
        Writer.WriteAttributeString("G", CInt(m_Geschlecht).ToString)
        Writer.WriteAttributeString("ED", m_Entlassungsdatum.ToString)
        Writer.WriteAttributeString("ZNr", m_Zimmernummer)
        Writer.WriteAttributeString("BNr", m_Bettnummer.ToString)
        Writer.WriteAttributeString("BSNr", m_BettSortnummer.ToString)
        Writer.WriteAttributeString("E", m_Erhalten.ToString)
    End Sub

    Public Sub SetActive() Implements ILabel.SetActive
        ' Leaves the selection untouched when this label already belongs to the active edit
        ' patient, so selecting it again does not re-activate it.
        If m_Provider.ActiveEditPatient IsNot Nothing AndAlso m_Provider.ActiveEditPatient.Label Is Me Then Exit Sub
        m_Provider.SetActive(Me)
    End Sub

    ''' <summary>
    ''' Raises Remove so that list holders can drop this label; nothing is removed here directly.
    ''' </summary>
    Public Sub RemoveFromLists()
        RaiseEvent Remove()
    End Sub
    Public ReadOnly Property DisplayTitle() As String Implements Visite.IPatientDisplayElement.DisplayTitle
        Get
            Return m_KurzText
        End Get
    End Property
    Public ReadOnly Property IsPatientLabel() As Boolean Implements Visite.IPatientDisplayElement.IsPatientLabel
        Get
            Return True
        End Get
    End Property

End Class
