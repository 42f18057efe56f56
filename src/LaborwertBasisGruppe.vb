''' <summary>
''' A named group of LaborwertBasis entries that is itself a List, so entries are added and
''' enumerated through the inherited list methods. The short label, long label and Geschlechter
''' value are set only by the constructor and are read-only afterwards.
''' </summary>
Public Class LaborwertBasisGruppe
    Inherits List(Of LaborwertBasis)

    Private m_KurzBezeichnung As String
    Private m_LangBezeichnung As String
    Private m_Geschlecht As Geschlechter

    Public ReadOnly Property KurzBezeichnung As String
        Get
            Return m_KurzBezeichnung
        End Get
    End Property
    Public ReadOnly Property LangBezeichnung As String
        Get
            Return m_LangBezeichnung
        End Get
    End Property
    Public ReadOnly Property Geschlecht As Geschlechter
        Get
            Return m_Geschlecht
        End Get
    End Property

    Public Sub New(KurzBezeichnung As String, LangBezeichnung As String, Geschlecht As Geschlechter)
        m_KurzBezeichnung = KurzBezeichnung
        m_LangBezeichnung = LangBezeichnung
        m_Geschlecht = Geschlecht
    End Sub

End Class
