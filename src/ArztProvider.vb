''' <summary>
''' Holds every doctor label, plus at most one fully loaded Arzt being edited. The constructor reads
''' labels from Aerzte.xml under the base path. Each doctor's full record lives beside it in
''' "&lt;ID&gt;.xml" and is loaded only when that label becomes active. The Geaendert flag, set by
''' labels and by deletion, decides whether Speichern rewrites Aerzte.xml. The active doctor's
''' record is written when another doctor replaces it, when the active doctor is cleared, and on
''' SaveAll. Events tell the interface when the active doctor changed or a new one was added.
''' </summary>
Public Class ArztProvider
    Inherits System.Collections.Generic.List(Of Visite.ArztLabel)

#Region " ActiveArztGeaendert "
    Public Event ActiveArztGeaendert()
#End Region

#Region " ActiveArztAdded "
    Public Delegate Sub ActiveArztAddedEventHandler()
    Public Event ActiveArztAdded As ActiveArztAddedEventHandler

#End Region

#Region " Private Member "
    ''' <summary>
    ''' The only doctor whose full record is in memory; Nothing while no doctor is selected.
    ''' </summary>
    Private m_ActiveEditArzt As Arzt = Nothing
    Private m_BasePath As String = ""
    ''' <summary>
    ''' Set by label setters and by DeleteActiveArzt; cleared only after Speichern has written the
    ''' file.
    ''' </summary>
    Private m_Geaendert As Boolean = False
#End Region

#Region " Properties  "
    Public Property Geaendert() As Boolean
        Get
            Return Me.m_Geaendert
        End Get
        Set(ByVal Value As Boolean)
            Me.m_Geaendert = Value
        End Set
    End Property

    Public ReadOnly Property ActiveEditArzt() As Arzt
        Get
            Return Me.m_ActiveEditArzt
        End Get
    End Property
#End Region

#Region " New "
    Public Sub New(ByVal BasePath As String)
        MyBase.New()
        Me.m_BasePath = BasePath
        ' If the file does not exist, the list starts empty. Only child nodes named Label are
        ' read, and any others are ignored.
        Dim Path As String = Me.m_BasePath & "\Aerzte.xml"
        If System.IO.File.Exists(Path) Then
            Dim XML As Xml.XmlNode = DataProvider.GetXML(Path)
            Dim Nd As Xml.XmlNode
            For Each Nd In XML.ChildNodes
                If Nd.Name = "Label" Then Me.Add(New ArztLabel(Me, Nd))
            Next
        End If
    End Sub
#End Region

#Region " SetActive "
    ''' <summary>
    ''' Handles three cases: Nothing clears the active doctor after saving it; with no active
    ''' doctor, the label's record is loaded; with a different active doctor, that doctor is saved
    ''' first and then the new one is loaded. Selecting the current label falls through to Speichern
    ''' alone.
    ''' </summary>
    Public Sub SetActive(ByVal Label As ArztLabel)
        Dim XMLPart As ArztXMLPart
        If Label Is Nothing Then
            If Not Me.m_ActiveEditArzt Is Nothing Then
                Me.ActiveEditArzt_Speichern()
                Me.m_ActiveEditArzt = Nothing
                RaiseEvent ActiveArztGeaendert()
            End If
        ElseIf Me.m_ActiveEditArzt Is Nothing Then
            XMLPart = CreateArztXMLPart(Me.m_BasePath & "\" & Label.ID & ".xml")
            Me.m_ActiveEditArzt = New Arzt(Label, XMLPart)
            RaiseEvent ActiveArztGeaendert()
        ElseIf Not Me.m_ActiveEditArzt.Label Is Label Then
            Me.ActiveEditArzt_Speichern()
            XMLPart = CreateArztXMLPart(Me.m_BasePath & "\" & Label.ID & ".xml")
            Me.m_ActiveEditArzt = New Arzt(Label, XMLPart)
            RaiseEvent ActiveArztGeaendert()
        End If
        ' Runs in every case, so label corrections made by the Arzt constructor are written out at
        ' once.
        Me.Speichern()
    End Sub

    ''' <summary>
    ''' A missing file yields a blank record, as for a doctor that has never been saved.
    ''' </summary>
    Private Function CreateArztXMLPart(ByVal Pfad As String) As ArztXMLPart
        If System.IO.File.Exists(Pfad) Then
            Return New ArztXMLPart(DataProvider.GetXML(Pfad))
        Else
            Return New ArztXMLPart
        End If
    End Function
#End Region

#Region " Speichern "
    Private Sub ActiveEditArzt_Speichern()
        ' A doctor with an empty short text gets no detail file, which matches Speichern leaving
        ' such labels out of Aerzte.xml.
        If Not Me.m_ActiveEditArzt.Label.KurzText = "" Then
            Dim Writer As Xml.XmlTextWriter = DataProvider.GetWriter(Me.m_BasePath & "\" & Me.m_ActiveEditArzt.Label.ID & ".xml")
            Me.m_ActiveEditArzt.XMLPart.Write_XML(Writer)
            DataProvider.CloseWriter(Writer)
        End If
    End Sub

    Public Sub Speichern()
        Dim Path As String
        Dim Writer As Xml.XmlTextWriter
        Dim AL As ArztLabel
        ' Nothing is written unless flagged. When it is, the whole file is rewritten from the
        ' list, in list order.
        If Me.m_Geaendert = True Then
            Path = Me.m_BasePath & "\Aerzte.xml"
            Writer = DataProvider.GetWriter(Path)
            For Each AL In Me
                If Not AL.KurzText = "" Then
                    Writer.WriteStartElement("Label")
                    AL.Write_XML(Writer)
                    Writer.WriteEndElement()
                End If
            Next
            DataProvider.CloseWriter(Writer)
            Me.m_Geaendert = False
        End If
    End Sub

    Public Sub SaveAll()
        Me.Speichern()
        If Not Me.m_ActiveEditArzt Is Nothing Then
            Me.ActiveEditArzt_Speichern()
        End If
    End Sub

#End Region

#Region " Create / Edit / Delete "
    ''' <summary>
    ''' The label and record are built first but added only if the dialog returns OK; on cancel both
    ''' are discarded. The previous active doctor is saved before being replaced.
    ''' </summary>
    Public Sub CreateNewArzt()
        Dim Label As New ArztLabel(Me, System.Guid.NewGuid.ToString)
        Dim XMLPart As ArztXMLPart = CreateArztXMLPart(Me.m_BasePath & "\" & Label.ID & ".xml")
        Dim Arzt As Arzt = New Arzt(Label, XMLPart)
        Dim Frm As New frm_Arzt_Bearbeiten(Arzt)
        Frm.Text = "Neuen Arzt anlegen"
        If Frm.ShowDialog() = DialogResult.OK Then
            If Not Me.m_ActiveEditArzt Is Nothing Then Me.ActiveEditArzt_Speichern()
            Me.Add(Label)
            Me.m_ActiveEditArzt = Arzt
            RaiseEvent ActiveArztAdded()
        End If
    End Sub

    Public Sub AddNew_From_XMLPart(ByVal NewXMLPart As ArztXMLPart)
        ' The short text is generated before the Arzt is built, so the constructor copies it into
        ' the new label.
        NewXMLPart.Create_Kuerzel()
        Dim Label As New ArztLabel(Me, System.Guid.NewGuid.ToString)
        Dim Arzt As Arzt = New Arzt(Label, NewXMLPart)
        If Not Me.m_ActiveEditArzt Is Nothing Then Me.ActiveEditArzt_Speichern()
        Me.Add(Label)
        Me.m_ActiveEditArzt = Arzt
        RaiseEvent ActiveArztAdded()
    End Sub

    Public Sub EditActiveArzt()
        If Me.m_ActiveEditArzt Is Nothing Then Exit Sub

        ' Editing a clone means a cancelled dialog leaves the active doctor unchanged. On OK,
        ' ReadValues copies the edits back and the change events sync the label.
        Dim Arzt As Arzt = Me.m_ActiveEditArzt.CreateClone
        Dim Frm As New frm_Arzt_Bearbeiten(Arzt)
        Frm.Text = "Arzt bearbeiten"
        If Frm.ShowDialog() = DialogResult.OK Then
            Me.m_ActiveEditArzt.ReadValues(Arzt)
        End If
    End Sub

    Public Sub DeleteActiveArzt()
        If Not Me.m_ActiveEditArzt Is Nothing Then
            Dim Arzt As Arzt = Me.m_ActiveEditArzt
            Dim Path As String = Me.m_BasePath & "\" & Arzt.Label.ID & ".xml"
            ' Steps run in this order: remove the file, drop the doctor as the active one (else a
            ' list's selection handler saves him again through SetActive(Nothing)), let lists drop
            ' the label via Remove, unlink it from the current patient, then rewrite Aerzte.xml.
            If System.IO.File.Exists(Path) Then System.IO.File.Delete(Path)
            Me.m_ActiveEditArzt = Nothing
            Arzt.Label.RemoveFromLists()
            If Not DataProvider.PatientProvider.ActiveEditPatient Is Nothing Then
                Dim Patient As Patient = DataProvider.PatientProvider.ActiveEditPatient
                If Patient.XMLPart.Aerzte.Contains(Arzt.Label) Then Patient.XMLPart.Aerzte.Remove(Arzt.Label)
            End If
            Me.Remove(Arzt.Label)
            ' Forced so that Speichern rewrites Aerzte.xml without the deleted label even when
            ' nothing else changed.
            Me.m_Geaendert = True
            Me.Speichern()
            RaiseEvent ActiveArztGeaendert()
        End If
    End Sub
#End Region
End Class
