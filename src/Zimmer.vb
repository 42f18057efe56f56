''' <summary>
''' Stores a room's number and bed count, and raises Text_Changed only when a setter actually
''' changes a value.
''' </summary>
Public Class Zimmer

    Public Event Text_Changed()

    Private m_ZimmerNummer As String = ""
    Public Property ZimmerNummer() As String
        Get
            Return m_ZimmerNummer
        End Get
        Set(ByVal Value As String)
            ' The number is trimmed before comparing, so setting " 12 " over "12" changes nothing
            ' and raises no event; passing Nothing throws.
            If m_ZimmerNummer <> Value.Trim Then
                m_ZimmerNummer = Value.Trim
                RaiseEvent Text_Changed()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Rooms created with Sub New() have two beds until the count is set.
    ''' </summary>
    Private m_AnzahlBetten As Integer = 2
    Public Property AnzahlBetten() As Integer
        Get
            Return m_AnzahlBetten
        End Get
        Set(ByVal Value As Integer)
            If m_AnzahlBetten <> Value Then
                m_AnzahlBetten = Value
                RaiseEvent Text_Changed()
            End If
        End Set
    End Property
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Assigns the fields directly, so there is no trimming and no event.
    ''' </summary>
    Public Sub New(ByVal ZimmerNummer As String, ByVal AnzahlBetten As Integer)
        m_ZimmerNummer = ZimmerNummer
        m_AnzahlBetten = AnzahlBetten
    End Sub
End Class
