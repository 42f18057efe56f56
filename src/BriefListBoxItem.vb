''' <summary>
''' Makes a working copy of a letter from DataProvider.BriefePath into DataProvider.TempBriefePath
''' as soon as it is created, and ToString returns the display name. The copy always gets a .doc
''' extension. While a file of that name exists, 1, 2, ... is appended: with Brief.doc taken, the
''' copy becomes Brief1.doc. If the original is missing or the copy throws, CopyPath stays empty and
''' ErfolgreichKopiert stays False.
''' </summary>
Public Class BriefListBoxItem

    Private m_DisplayName As String = ""
    Private m_CopyPath As String = ""
    Private m_ErfolgreichKopiert As Boolean = False
    Private m_OriginalPfad As String = ""

    Public ReadOnly Property OriginalPfad() As String
        Get
            Return m_OriginalPfad
        End Get
    End Property

    Public ReadOnly Property CopyPath() As String
        Get
            Return m_CopyPath
        End Get
    End Property

    Public ReadOnly Property ErfolgreichKopiert() As Boolean
        Get
            Return m_ErfolgreichKopiert
        End Get
    End Property

    Public ReadOnly Property DisplayName() As String
        Get
            Return m_DisplayName
        End Get
    End Property

    Public Sub New(ByVal DisplayName As String)

        m_DisplayName = DisplayName
        m_OriginalPfad = DataProvider.BriefePath + "\" + m_DisplayName

        If Not IO.File.Exists(m_OriginalPfad) Then Return

        Dim NameOhneEndung As String = IO.Path.GetFileNameWithoutExtension(m_OriginalPfad)
        Dim TempPath As String = DataProvider.TempBriefePath + "\"

        Dim FileName As String = NameOhneEndung + ".doc"

        Dim Counter As Integer = 0
        Do While IO.File.Exists(TempPath + FileName)
            Counter += 1
            FileName = NameOhneEndung + Counter.ToString + ".doc"
        Loop

        Try
            IO.File.Copy(m_OriginalPfad, TempPath + FileName)
            m_CopyPath = TempPath + FileName
            m_ErfolgreichKopiert = True
        Catch ex As Exception
        End Try


    End Sub

    Public Overrides Function ToString() As String
        Return m_DisplayName
    End Function


End Class
