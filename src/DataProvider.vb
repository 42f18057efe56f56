Imports System.IO
Imports System.Xml

''' <summary>
''' Keeps all application data in shared fields, loads it once in the shared constructor from the
''' Daten folder next to the executable, and SaveAll writes it back.
''' </summary>
Public Class DataProvider


#Region "Member Variables"

    Private Shared m_PatientProvider As PatientProvider
    Private Shared m_ArztProvider As ArztProvider


    Private Shared m_Anreden As AnredeListe
    Private Shared m_Titel As TitelListe
    Private Shared m_DataPath As String = ""
    Private Shared m_BriefePath As String = ""
    ''' <summary>
    ''' Folder inside BriefePath where BriefListBoxItem puts its working copies of letters; SaveAll
    ''' empties it through RemoveTempBriefe.
    ''' </summary>
    Private Shared m_TempBriefePath As String = ""

    Private Shared m_Visiten As VisitenSammlung

    Private Shared m_BefundStichworte As BefundStichwortListe
    ''' <summary>
    ''' Unlike the other lists, this one is created at declaration, so it is never Nothing, even
    ''' when BaseData.xml is missing or has no DiagnoseStichworte section.
    ''' </summary>
    Private Shared m_DiagnoseStichworte As New DiagnoseStichwortListe

    Private Shared m_Aufgaben As TextEintragsListe
    Private Shared m_Tipps As TextEintragsListe

    Private Shared m_Unterschriften As UnterschriftsListe

    Private Shared m_SuchEinstellungen As SuchEinstellungen


#End Region

#Region "Properties"

    Public Shared ReadOnly Property DataPath() As String
        Get
            Return m_DataPath
        End Get
    End Property

    Public Shared ReadOnly Property BriefePath() As String
        Get
            Return m_BriefePath
        End Get
    End Property

    Public Shared ReadOnly Property TempBriefePath() As String
        Get
            Return m_TempBriefePath
        End Get
    End Property

    Public Shared ReadOnly Property Unterschriften() As UnterschriftsListe
        Get
            Return m_Unterschriften
        End Get
    End Property

    Public Shared ReadOnly Property SuchEinstellungen() As SuchEinstellungen
        Get
            Return m_SuchEinstellungen
        End Get
    End Property

    Public Shared ReadOnly Property BefundStichworte() As BefundStichwortListe
        Get
            Return m_BefundStichworte
        End Get
    End Property

    Public Shared ReadOnly Property DiagnoseStichworte() As DiagnoseStichwortListe
        Get
            Return m_DiagnoseStichworte
        End Get
    End Property

    Public Shared ReadOnly Property Aufgaben() As TextEintragsListe
        Get
            Return m_Aufgaben
        End Get
    End Property

    Public Shared ReadOnly Property Tipps() As TextEintragsListe
        Get
            Return m_Tipps
        End Get
    End Property

    Public Shared ReadOnly Property PatientProvider() As PatientProvider
        Get
            Return m_PatientProvider
        End Get
    End Property

    Public Shared ReadOnly Property ArztProvider() As ArztProvider
        Get
            Return m_ArztProvider
        End Get
    End Property

    Public Shared ReadOnly Property Anreden() As AnredeListe
        Get
            Return m_Anreden
        End Get
    End Property

    Public Shared ReadOnly Property Titel() As TitelListe
        Get
            Return m_Titel
        End Get
    End Property

    Public Shared Property Visiten() As VisitenSammlung
        Get
            Return m_Visiten

        End Get

        Set(ByVal value As VisitenSammlung)
            m_Visiten = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Runs once, before the first use of any shared member, so every folder and list exists before
    ''' other code reads a property. The folders are made before the providers get their paths, and
    ''' the providers exist before the template dates are shifted through m_PatientProvider.
    ''' </summary>
    Shared Sub New()

        Dim VorlageUebernommen As Boolean = False
        Dim DataRoot As String = Application.StartupPath + "\Daten"

        If Not Directory.Exists(DataRoot) Then

            Directory.CreateDirectory(DataRoot)
            ' Template data is copied only when the data root itself was absent; an existing Daten
            ' folder is never refilled, even if its subfolders are empty.
            VorlageDaten_Uebernehmen()

            VorlageUebernommen = True

        End If

        Dim DoctorsPath As String = DataRoot + "\Aerzte"

        If Not Directory.Exists(DoctorsPath) Then _
            Directory.CreateDirectory(DoctorsPath)

        Dim PatientsPath As String = DataRoot + "\Patienten"

        If Not Directory.Exists(PatientsPath) Then _
            Directory.CreateDirectory(PatientsPath)

        m_BriefePath = DataRoot + "\Briefe"

        If Not Directory.Exists(m_BriefePath) Then _
            Directory.CreateDirectory(m_BriefePath)

        m_TempBriefePath = m_BriefePath + "\Temp"
        If Not Directory.Exists(m_TempBriefePath) Then _
            Directory.CreateDirectory(m_TempBriefePath)

        m_DataPath = DataRoot + "\Data"

        If Not Directory.Exists(m_DataPath) Then _
            Directory.CreateDirectory(m_DataPath)

        m_PatientProvider = New PatientProvider(PatientsPath)
        m_ArztProvider = New ArztProvider(DoctorsPath)

        ' Without BaseData.xml every list starts empty in the Else branch, and the template date
        ' shift below runs only when this file exists.
        If System.IO.File.Exists(m_DataPath + "\BaseData.xml") Then

            Dim BaseData As XmlNode = GetXML(m_DataPath + "\BaseData.xml")

            ' Each section is found by element name among the children of the Content node that
            ' GetXML returns. The first match wins, later duplicates are ignored, and the order of
            ' sections in the file doesn't matter.
            For Each Node As XmlNode In BaseData.ChildNodes

                If Node.Name = "Anreden" Then
                    m_Anreden = New AnredeListe(Node)
                    Exit For
                End If

            Next

            For Each Node As XmlNode In BaseData.ChildNodes

                If Node.Name = "Titel" Then
                    m_Titel = New TitelListe(Node)
                    Exit For
                End If

            Next

            For Each Node As XmlNode In BaseData.ChildNodes

                If Node.Name = "Visiten" Then
                    m_Visiten = New VisitenSammlung(Node)
                    Exit For
                End If

            Next

            For Each Node As XmlNode In BaseData.ChildNodes

                If Node.Name = "BefundStichworte" Then
                    m_BefundStichworte = New BefundStichwortListe(Node)
                    Exit For
                End If

            Next

            For Each Node As XmlNode In BaseData.ChildNodes

                If Node.Name = "DiagnoseStichworte" Then
                    m_DiagnoseStichworte = New DiagnoseStichwortListe(Node)
                    Exit For
                End If

            Next

            For Each Node As XmlNode In BaseData.ChildNodes

                If Node.Name = "Aufgaben" Then
                    m_Aufgaben = New TextEintragsListe(Node)
                    Exit For
                End If

            Next

            For Each Node As XmlNode In BaseData.ChildNodes

                If Node.Name = "Tipps" Then
                    m_Tipps = New TextEintragsListe(Node)
                    Exit For
                End If

            Next

            For Each Node As XmlNode In BaseData.ChildNodes

                If Node.Name = "SuchEinstellungen" Then
                    m_SuchEinstellungen = New SuchEinstellungen(Node)
                    Exit For
                End If

            Next

            For Each Node As XmlNode In BaseData.ChildNodes

                If Node.Name = "Unterschriften" Then
                    m_Unterschriften = New UnterschriftsListe(Node)
                    Exit For
                End If

            Next


            ' A section missing from the file gets what a missing file gives, so SaveAll can
            ' write it.
            If m_Anreden Is Nothing Then m_Anreden = New AnredeListe
            If m_Titel Is Nothing Then m_Titel = New TitelListe
            If m_Visiten Is Nothing Then m_Visiten = New VisitenSammlung
            If m_BefundStichworte Is Nothing Then m_BefundStichworte = New BefundStichwortListe
            If m_Aufgaben Is Nothing Then m_Aufgaben = New TextEintragsListe
            If m_Tipps Is Nothing Then m_Tipps = New TextEintragsListe
            If m_SuchEinstellungen Is Nothing Then m_SuchEinstellungen = New SuchEinstellungen
            If m_Unterschriften Is Nothing Then _
                m_Unterschriften = New UnterschriftsListe

            ' Template dates move forward by the whole days between a fixed reference day in the
            ' code and today, so the copied data keeps its distance to the current day. For
            ' example, 10 days after the reference day, every shifted date moves 10 days later.
            If VorlageUebernommen Then

                ' Convert Data

                Dim ChangeDays As Integer = CInt(DateDiff(DateInterval.Day, New DateTime(2007, 3, 23), DateTime.Today))

                ' Each patient is made active first because the dates are changed through
                ' ActiveEditPatient; SetActive(Nothing) afterwards leaves no patient selected.
                For Each Pat As PatientLabel In m_PatientProvider
                    m_PatientProvider.SetActive(Pat)
                    m_PatientProvider.ActiveEditPatient.Geburtsdatum = m_PatientProvider.ActiveEditPatient.Geburtsdatum.AddDays(ChangeDays)
                    m_PatientProvider.ActiveEditPatient.Aufnahmedatum = m_PatientProvider.ActiveEditPatient.Aufnahmedatum.AddDays(ChangeDays)

                    For Each Befund As BefundTextEintrag In m_PatientProvider.ActiveEditPatient.Befunde
                        ' Empty findings are skipped, so their Datum stays as it was.
                        If Not Befund.IsEmpty() Then
                            Befund.Datum = Befund.Datum.AddDays(ChangeDays)
                        End If
                    Next

                Next

                m_PatientProvider.SetActive(Nothing)

            End If

        Else

            m_Anreden = New AnredeListe
            m_Titel = New TitelListe
            m_Visiten = New VisitenSammlung
            m_BefundStichworte = New BefundStichwortListe
            m_Aufgaben = New TextEintragsListe
            m_Tipps = New TextEintragsListe
            m_SuchEinstellungen = New SuchEinstellungen
            m_Unterschriften = New UnterschriftsListe

        End If

        ' With exactly one stored signature, a new one with a preset Dienstgrad and Name is put in
        ' front at index 0; zero, two or more signatures are left alone.
        If m_Unterschriften.Count = 1 Then
            Dim Unterschrift As New Unterschrift(m_Unterschriften)
            m_Unterschriften.Insert(0, Unterschrift)
            Unterschrift.Dienstgrad = "AIW"
            Unterschrift.Name = "Max Muster"
        End If

    End Sub

#Region "Save"

    ''' <summary>
    ''' Patients and doctors are saved by their providers first. Then every base list goes into one
    ''' BaseData.xml, each inside an element whose name must match what the shared constructor
    ''' searches for; otherwise that list loads empty on the next start.
    ''' </summary>
    Public Shared Sub SaveAll()

        m_PatientProvider.SaveAll()
        m_ArztProvider.SaveAll()

        ' GetWriter creates or overwrites the file and opens the Elemente and Content elements;
        ' CloseWriter must follow the last section to close them and the file.
        Dim Writer As System.Xml.XmlTextWriter = GetWriter(m_DataPath + "\BaseData.xml")

        Writer.WriteStartElement("Anreden")
        Anreden.Write_XML(Writer)
        Writer.WriteEndElement()

        Writer.WriteStartElement("Titel")
        Titel.Write_XML(Writer)
        Writer.WriteEndElement()

        Writer.WriteStartElement("Visiten")
        Visiten.Write_XML(Writer)
        Writer.WriteEndElement()

        Writer.WriteStartElement("BefundStichworte")
        BefundStichworte.Write_XML(Writer)
        Writer.WriteEndElement()

        Writer.WriteStartElement("DiagnoseStichworte")
        DiagnoseStichworte.Write_XML(Writer)
        Writer.WriteEndElement()

        Writer.WriteStartElement("Aufgaben")
        Aufgaben.Write_XML(Writer)
        Writer.WriteEndElement()

        Writer.WriteStartElement("Tipps")
        Tipps.Write_XML(Writer)
        Writer.WriteEndElement()

        Writer.WriteStartElement("SuchEinstellungen")
        SuchEinstellungen.Write_Xml(Writer)
        Writer.WriteEndElement()

        Writer.WriteStartElement("Unterschriften")
        Unterschriften.Write_XML(Writer)
        Writer.WriteEndElement()

        CloseWriter(Writer)

        ' The temporary letter copies are deleted only after everything else has been written.
        RemoveTempBriefe()

    End Sub

    Public Shared Sub RemoveTempBriefe()
        ' A file that can't be deleted is left in place, and the loop goes on with the next one.
        For Each Brief As String In Directory.GetFiles(m_TempBriefePath)
            Try
                File.Delete(Brief)
            Catch ex As Exception
            End Try
        Next
    End Sub

#End Region


#Region "Helper"

    ''' <summary>
    ''' Returns the path unchanged if no file exists there. Otherwise it appends 1, 2, ... before
    ''' the extension until a name is free: with Brief.doc and Brief1.doc taken, it gives
    ''' Brief2.doc.
    ''' </summary>
    Public Shared Function GetFreeFilePath(ByVal OriginalPath As String) As String

        If Not System.IO.File.Exists(OriginalPath) Then Return OriginalPath

        Dim DirectoryName As String = Path.GetDirectoryName(OriginalPath)
        Dim Extension As String = Path.GetExtension(OriginalPath)
        Dim Filename As String = Path.GetFileNameWithoutExtension(OriginalPath)

        Dim Result As String = OriginalPath

        Dim Counter As Integer = 0
        Do While System.IO.File.Exists(Result)

            Counter += 1

            Result = DirectoryName + "\" + Filename + Counter.ToString + Extension

        Loop

        Return Result

    End Function

#End Region

#Region "Shared XML Writing"

    ''' <summary>
    ''' Callers write their own elements between GetWriter and CloseWriter; WriteStartDocument(True)
    ''' marks the document as standalone.
    ''' </summary>
    Public Shared Function GetWriter(ByVal Pfad As String) As System.Xml.XmlTextWriter

        Dim Writer As XmlTextWriter = New XmlTextWriter(Pfad, System.Text.Encoding.UTF8)

        Writer.WriteStartDocument(True)

        ' These two wrappers are why GetXML returns Root.ChildNodes(0): the data sections sit
        ' inside Content, below the Elemente root.
        Writer.WriteStartElement("Elemente")
        Writer.WriteStartElement("Content")

        Return Writer

    End Function

    ''' <summary>
    ''' Closes Content and then Elemente, the reverse of GetWriter's order, then ends the document
    ''' and closes the file.
    ''' </summary>
    Public Shared Sub CloseWriter(ByVal Writer As XmlTextWriter)
        Writer.WriteEndElement()
        Writer.WriteEndElement()
        Writer.WriteEndDocument()
        Writer.Close()
    End Sub

    Public Shared Function GetXML(ByVal Pfad As String) As XmlNode
        Dim Reader As XmlTextReader = New XmlTextReader(Pfad)
        ' Whitespace is dropped so that formatting between tags doesn't become nodes, which keeps
        ' ChildNodes(0) below on the Content element.
        Reader.WhitespaceHandling = WhitespaceHandling.None

        Dim Erg As New XmlDocument
        Try
            Erg.Load(Reader)
        Finally
            Reader.Close()
        End Try

        Dim Root As XmlNode = Erg.DocumentElement

        ' The first child of the root is the Content node that GetWriter opened, whose children
        ' are the data sections.
        Return Root.ChildNodes(0)

    End Function

#End Region

#Region "Unterschriften"

    ''' <summary>
    ''' Opens the signature dialog on the current list. Only on OK does the list the dialog returns
    ''' replace the stored one, and the dialog is disposed either way.
    ''' </summary>
    Public Shared Sub EditUnterschriften()


        Dim Dialog As New frm_Unterschriften_Bearbeiten(m_Unterschriften)

        If Dialog.ShowDialog() = DialogResult.OK Then
            m_Unterschriften = Dialog.Unterschriften
        End If
        Dialog.Dispose()


    End Sub

#End Region

#Region "Daten Übernehmen"

    ''' <summary>
    ''' Copies the top-level files of the four template folders under VorlageDaten into the matching
    ''' Daten folders, creating each target folder first. Directory.GetFiles throws if a template
    ''' folder is missing. File.Copy is called without overwrite, so it throws if a target file
    ''' already exists; the shared constructor calls this only right after creating an empty Daten
    ''' folder.
    ''' </summary>
    Public Shared Sub VorlageDaten_Uebernehmen()

        Dim VorlageRoot As String = Application.StartupPath + "\VorlageDaten"

        Dim VorlageDoctorsPath As String = VorlageRoot + "\Aerzte"
        Dim VorlagePatientsPath As String = VorlageRoot + "\Patienten"
        Dim VorlageDataPath As String = VorlageRoot + "\Data"
        Dim VorlageBriefePath As String = VorlageRoot + "\Briefe"

        Dim DataRoot As String = Application.StartupPath + "\Daten"

        Dim DoctorsPath As String = DataRoot + "\Aerzte"
        Dim PatientsPath As String = DataRoot + "\Patienten"
        Dim DataPath As String = DataRoot + "\Data"
        Dim BriefePath As String = DataRoot + "\Briefe"

        If Not Directory.Exists(DoctorsPath) Then _
            Directory.CreateDirectory(DoctorsPath)

        If Not Directory.Exists(PatientsPath) Then _
            Directory.CreateDirectory(PatientsPath)

        If Not Directory.Exists(DataPath) Then _
            Directory.CreateDirectory(DataPath)

        If Not Directory.Exists(BriefePath) Then _
            Directory.CreateDirectory(BriefePath)

        For Each Data As String In Directory.GetFiles(VorlageDataPath)
            File.Copy(Data, DataPath + "\" + Path.GetFileName(Data))
        Next


        For Each Doctor As String In Directory.GetFiles(VorlageDoctorsPath)
            File.Copy(Doctor, DoctorsPath + "\" + Path.GetFileName(Doctor))
        Next

        For Each Patient As String In Directory.GetFiles(VorlagePatientsPath)
            File.Copy(Patient, PatientsPath + "\" + Path.GetFileName(Patient))
        Next

        For Each Brief As String In Directory.GetFiles(VorlageBriefePath)
            File.Copy(Brief, BriefePath + "\" + Path.GetFileName(Brief))
        Next

    End Sub


#End Region

End Class
