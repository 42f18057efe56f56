''' <summary>
''' beinhaltet die Verordnung eines Medikamentes
''' </summary>
Public Class MedikamentVerordnung
    Inherits ChangeListItem

    ''' <summary>
    ''' Drug name, stored trimmed by its setter; an empty string means no drug has been entered.
    ''' </summary>
    Private m_Medikament As String = ""
    ''' <summary>
    ''' Doses are kept as free text, not numbers, and IstLeer treats both "0" and "" as no dose,
    ''' which is why the four dose fields start as "0".
    ''' </summary>
    Private m_Frueh As String = "0"
    Private m_Mittag As String = "0"
    Private m_Abend As String = "0"
    Private m_Nacht As String = "0"
    Private m_Hinweise As String = ""

    ''' <summary>
    ''' Owning list; every setter reports its change through it and ValidateForNewItem is forwarded
    ''' to it, so it has to be set by each constructor.
    ''' </summary>
    Private m_Parent As MedikamentVerordnungsListe

    Public Sub New(ByVal Parent As MedikamentVerordnungsListe)
        m_Parent = Parent
    End Sub
    ''' <summary>
    ''' Copies all six values from Original into an item owned by Parent; no change is reported to
    ''' the parent while copying.
    ''' </summary>
    Public Sub New(ByVal Parent As MedikamentVerordnungsListe, ByVal Original As MedikamentVerordnung)
        m_Parent = Parent
        m_Medikament = Original.Medikament
        m_Frueh = Original.Frueh
        m_Mittag = Original.Mittag
        m_Abend = Original.Abend
        m_Nacht = Original.Nacht
        m_Hinweise = Original.Hinweise
    End Sub
    ''' <summary>
    ''' Reads the six attributes that Write_XML produces; each one must be present, because the
    ''' attribute indexer returns Nothing for a missing name and reading Value then throws.
    ''' </summary>
    Public Sub New(ByVal Parent As MedikamentVerordnungsListe, ByVal Nd As Xml.XmlNode)
        m_Parent = Parent
        m_Medikament = Nd.Attributes("Medikament").Value
        m_Frueh = Nd.Attributes("Frueh").Value
        m_Mittag = Nd.Attributes("Mittag").Value
        m_Abend = Nd.Attributes("Abend").Value
        m_Nacht = Nd.Attributes("Nacht").Value
        m_Hinweise = Nd.Attributes("Hinweise").Value
    End Sub

    ''' <summary>
    ''' Writes attributes only, so the caller must already have opened the element; the list's
    ''' Write_XML wraps each item in an Eintrag element.
    ''' </summary>
    Public Sub Write_XML(ByVal Writer As System.Xml.XmlTextWriter)
        Writer.WriteAttributeString("Medikament", m_Medikament)
        Writer.WriteAttributeString("Frueh", m_Frueh)
        Writer.WriteAttributeString("Mittag", m_Mittag)
        Writer.WriteAttributeString("Abend", m_Abend)
        Writer.WriteAttributeString("Nacht", m_Nacht)
        Writer.WriteAttributeString("Hinweise", m_Hinweise)
    End Sub

    Public Property Medikament() As String
        Get
            Return Me.m_Medikament
        End Get
        Set(ByVal Value As String)
            ' Compares against the trimmed value, so entering the same text with extra spaces
            ' neither changes the field nor reports a change.
            If Me.m_Medikament <> Value.Trim Then
                Me.m_Medikament = Value.Trim
                m_Parent.RaiseChanged("Medikament")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same trim, compare and notify pattern as Medikament; each dose property reports its own name
    ''' to the parent.
    ''' </summary>
    Public Property Frueh() As String
        Get
            Return Me.m_Frueh
        End Get
        Set(ByVal Value As String)
            If Me.m_Frueh <> Value.Trim Then
                Me.m_Frueh = Value.Trim
                Me.m_Parent.RaiseChanged("Frueh")
            End If
        End Set
    End Property
    Public Property Mittag() As String
        Get
            Return Me.m_Mittag
        End Get
        Set(ByVal Value As String)
            If Me.m_Mittag <> Value.Trim Then
                Me.m_Mittag = Value.Trim
                Me.m_Parent.RaiseChanged("Mittag")
            End If
        End Set
    End Property
    Public Property Abend() As String
        Get
            Return Me.m_Abend
        End Get
        Set(ByVal Value As String)
            If Me.m_Abend <> Value.Trim Then
                Me.m_Abend = Value.Trim
                Me.m_Parent.RaiseChanged("Abend")
            End If
        End Set
    End Property
    Public Property Nacht() As String
        Get
            Return Me.m_Nacht
        End Get
        Set(ByVal Value As String)
            If Me.m_Nacht <> Value.Trim Then
                Me.m_Nacht = Value.Trim
                Me.m_Parent.RaiseChanged("Nacht")
            End If
        End Set
    End Property
    Public Property Hinweise() As String
        Get
            Return Me.m_Hinweise
        End Get
        Set(ByVal Value As String)
            If Me.m_Hinweise <> Value.Trim Then
                Me.m_Hinweise = Value.Trim
                Me.m_Parent.RaiseChanged("Hinweise")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Builds the dose line: Frueh=1, Mittag=0, Abend=1, Nacht=0 gives "1 - 0 - 1" because an empty
    ''' night dose is dropped; Nacht=1 gives "1 - 0 - 1 - 1"; all four empty gives "".
    ''' </summary>
    Public ReadOnly Property MedGabeText() As String
        Get
            If Not (IstLeer(m_Frueh) AndAlso IstLeer(m_Mittag) AndAlso IstLeer(m_Abend) AndAlso IstLeer(m_Nacht)) Then
                If IstLeer(m_Nacht) Then
                    Return m_Frueh & " - " & m_Mittag & " - " & m_Abend
                Else
                    Return m_Frueh & " - " & m_Mittag & " - " & m_Abend & " - " & m_Nacht
                End If
            Else
                Return ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Delegates the check to the owning list.
    ''' </summary>
    Public Overrides Sub ValidateForNewItem()
        m_Parent.ValidateForNewItem()
    End Sub
    Public Overrides Function CreateControl() As Visite.IEditorControlItem
        Return New MedikamentEditorItem(Me)
    End Function
    ''' <summary>
    ''' An item counts as empty only when all four doses are "0" or "" and both name and notes are
    ''' blank; such items are skipped when the list is saved.
    ''' </summary>
    Public Overrides Function IsEmpty() As Boolean
        If IstLeer(m_Frueh) AndAlso IstLeer(m_Mittag) AndAlso IstLeer(m_Abend) AndAlso IstLeer(m_Nacht) AndAlso IstLeer(m_Hinweise) AndAlso IstLeer(m_Medikament) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The comparison is exact, so " 0" or "00" count as a real value; the setters trim, but values
    ''' loaded from XML are taken as they are.
    ''' </summary>
    Private Function IstLeer(ByVal Text As String) As Boolean
        If Text = "0" OrElse Text = "" Then
            Return True
        Else
            Return False
        End If
    End Function
End Class

''' <summary>
''' Prescription list; the parameterless and XML constructors both end the list with one blank item,
''' so there is always a row to type into.
''' </summary>
Public Class MedikamentVerordnungsListe
    Inherits TempItemList(Of MedikamentVerordnung)
    Public Sub New()
        MyBase.New()
        Me.Add(New MedikamentVerordnung(Me))
    End Sub
    ''' <summary>
    ''' Loads every child element named Eintrag, ignoring any other children, then appends the blank
    ''' item.
    ''' </summary>
    Public Sub New(ByVal xNd As Xml.XmlNode)
        MyBase.New()
        For Each nd As Xml.XmlNode In xNd.ChildNodes
            If nd.Name = "Eintrag" Then Me.Add(New MedikamentVerordnung(Me, nd))
        Next
        Me.Add(New MedikamentVerordnung(Me))
    End Sub
    ''' <summary>
    ''' Copies each item of Original into a new item owned by this list; no extra blank item is
    ''' added, but a trailing blank one in Original is copied along.
    ''' </summary>
    Public Sub New(ByVal Original As MedikamentVerordnungsListe)
        MyBase.New()
        For Each Med As MedikamentVerordnung In Original
            Me.Add(New MedikamentVerordnung(Me, Med))
        Next
    End Sub
    ''' <summary>
    ''' Empty items, including the trailing blank one, are not written, so saving and loading again
    ''' yields the saved items plus one fresh blank item.
    ''' </summary>
    Public Sub Write_XML(ByVal Writer As System.Xml.XmlTextWriter)
        For Each Med As MedikamentVerordnung In Me
            If Not Med.IsEmpty Then
                Writer.WriteStartElement("Eintrag")
                Med.Write_XML(Writer)
                Writer.WriteEndElement()
            End If
        Next
    End Sub

    Public Overrides Function CreateNewItem() As ChangeListItem
        Return New MedikamentVerordnung(Me)
    End Function
    ''' <summary>
    ''' Sorting is turned off for prescriptions.
    ''' </summary>
    Public Overrides Function CanSort() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Returns Nothing instead of an empty list, so callers have to handle Nothing here.
    ''' </summary>
    Public Overrides Function GetColorStrings() As System.Collections.Generic.List(Of Visite.ColorString)
        Return Nothing
    End Function
    Public Overrides Function HeaderControl() As System.Windows.Forms.Control
        Return New MedikamentHeader
    End Function
End Class
