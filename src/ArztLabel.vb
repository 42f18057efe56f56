''' <summary>
''' A doctor's list entry holding an ID, a short text and a gender. It is read from and written as
''' the attributes of a Label element in Aerzte.xml. The ID also names the doctor's detail file,
''' "&lt;ID&gt;.xml", in the provider's base path. Setters act only on a real change, and then mark
''' the owning provider as changed and raise Changed. SetActive asks the provider to load this
''' doctor's full record, and RemoveFromLists raises Remove so that lists can drop the entry.
''' </summary>
Public Class ArztLabel
    Implements Visite.ILabel

#Region " Private Member "
    Private m_ID As String = ""
    Private m_Provider As ArztProvider
    Private m_KurzText As String = ""
    Private m_Geschlecht As Geschlechter = Geschlechter.maennlich
#End Region

#Region " ILabel Implementing "
    Public Event Changed() Implements ILabel.Changed
    Public Event Remove() Implements ILabel.Remove
#End Region

#Region " New "
    Public Function CreateClone() As ArztLabel
        ' The clone gets a provider of its own rather than this label's, so its setters flag that
        ' provider and leave this list's Geaendert untouched.
        Dim Label As ArztLabel = New ArztLabel(New ArztProvider("jaja"), Me.m_ID)
        Label.KurzText = Me.m_KurzText
        Label.Geschlecht = Me.m_Geschlecht
        Return Label
    End Function

    Public Sub ReadValues(ByVal Original As ArztLabel)
        Me.KurzText = Original.KurzText
        Me.Geschlecht = Original.Geschlecht
    End Sub

    Public ReadOnly Property ID() As String
        Get
            Return m_ID
        End Get
    End Property

    Public Property KurzText() As String Implements ILabel.KurzText
        Get
            Return Me.m_KurzText
        End Get

        Set(ByVal Value As String)
            ' The trimmed value is compared, so "  Dr A " against a stored "Dr A" changes nothing
            ' and raises no event. A Nothing value throws on Trim.
            If Me.m_KurzText <> Value.Trim Then
                Me.m_KurzText = Value.Trim
                Me.m_Provider.Geaendert = True
                RaiseEvent Changed()
            End If
        End Set
    End Property

    Public Property Geschlecht() As Geschlechter Implements ILabel.Geschlecht
        Get
            Return Me.m_Geschlecht
        End Get
        Set(ByVal Value As Geschlechter)
            If Me.m_Geschlecht <> Value Then
                Me.m_Geschlecht = Value
                Me.m_Provider.Geaendert = True
                RaiseEvent Changed()
            End If
        End Set
    End Property

    Public Sub New(ByVal Provider As ArztProvider, ByVal ID As String)
        Me.m_Provider = Provider
        Me.m_ID = ID
    End Sub

    ''' <summary>
    ''' Requires the ID, KurzText and Geschlecht attributes, with Geschlecht as the integer written
    ''' by Write_XML. Fields are set directly, so loading neither flags the provider nor raises
    ''' Changed.
    ''' </summary>
    Public Sub New(ByVal Provider As ArztProvider, ByVal Nd As Xml.XmlNode)
        Me.m_Provider = Provider
        Me.m_ID = Nd.Attributes("ID").Value
        Me.m_KurzText = Nd.Attributes("KurzText").Value
        Me.m_Geschlecht = CType(CInt(Nd.Attributes("Geschlecht").Value), Geschlechter)
    End Sub
#End Region

    Public Sub Write_XML(ByVal Writer As Xml.XmlTextWriter)
        Writer.WriteAttributeString("ID", Me.m_ID)
        Writer.WriteAttributeString("KurzText", Me.m_KurzText)
        Writer.WriteAttributeString("Geschlecht", CInt(Me.m_Geschlecht).ToString)
    End Sub

    ''' <summary>
    ''' Returns early when this label is already active, so the provider's SetActive, which would
    ''' still run Speichern, is not called.
    ''' </summary>
    Public Sub SetActive() Implements ILabel.SetActive
        If Not Me.m_Provider.ActiveEditArzt Is Nothing Then
            If Me.m_Provider.ActiveEditArzt.Label Is Me Then Exit Sub
        End If
        Me.m_Provider.SetActive(Me)
    End Sub

    Public Sub RemoveFromLists()
        RaiseEvent Remove()
    End Sub
End Class
