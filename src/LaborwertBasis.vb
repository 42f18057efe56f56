''' <summary>
''' Record of one lab value: its short label, its long label and the group passed in. All three are
''' set only by the constructor. The two labels can be read through properties, while the group
''' reference is stored but not exposed.
''' </summary>
Public Class LaborwertBasis

    Private m_Gruppe As LaborwertBasisGruppe
    Private m_KurzBezeichnung As String
    Private m_LangBezeichnung As String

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

    Public Sub New(KurzBezeichnung As String, LangBezeichnung As String, Gruppe As LaborwertBasisGruppe)
        m_Gruppe = Gruppe
        m_KurzBezeichnung = KurzBezeichnung
        m_LangBezeichnung = LangBezeichnung
    End Sub


End Class
