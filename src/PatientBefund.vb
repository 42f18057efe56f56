''' <summary>
''' Pairs one patient with one of its findings entries, both fixed at construction and exposed
''' read-only, so callers can pass the two around together.
''' </summary>
Public Class PatientBefund
    Private m_Patient As Patient = Nothing
    Private m_Befund As BefundTextEintrag = Nothing

    Public ReadOnly Property Patient() As Patient
        Get
            Return m_Patient
        End Get
    End Property
    Public ReadOnly Property Befund() As BefundTextEintrag
        Get
            Return m_Befund
        End Get
    End Property
    Public Sub New(ByVal Patient As Patient, ByVal Befund As BefundTextEintrag)
        MyBase.New()
        m_Patient = Patient
        m_Befund = Befund
    End Sub
End Class
