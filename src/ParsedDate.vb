''' <summary>
''' Turns typed date input into a short date string (TextWert), a Date (Datum) and an error flag.
''' Accepted forms are day.month.year, the letters h, g, m, v and ü for today and offsets of one or
''' two days, +n and -n day offsets, and digit strings DDMM followed by the year; other text is kept
''' as trimmed. GetJahr maps two-digit years into a hundred-year window ending ten years after the
''' current year. A final CDate check flags any kept text that does not convert.
''' </summary>
Public Class ParsedDate
    Private m_HasError As Boolean = False
    Public Sub New(ByVal Text As String)
        Dim t As String = Text.Trim
        m_TextWert = t

        Dim Jahr, monat, tag As Integer

        If t.IndexOf(".") > -1 Then
            'mit Punkt getrennt
            Try
                Dim Teile() As String = t.Split(".")

                ' The parts convert implicitly to Integer. Non-numeric parts, or fewer than three
                ' parts such as "1.2", throw and set the error.
                tag = Teile(0)
                monat = Teile(1)
                Jahr = GetJahr(Teile(2))

                ' The range check does not catch impossible days: "31.2.x" passes it but throws in
                ' New Date. If the year is -1, the trimmed input is kept and left to the final
                ' check.
                If tag > 0 AndAlso tag < 32 AndAlso monat > 0 AndAlso monat < 13 AndAlso Jahr > -1 Then
                    Dim d As New Date(Jahr, monat, tag)
                    m_TextWert = d.ToShortDateString
                End If

            Catch ex As Exception
                m_HasError = True
            End Try

        '######### Sonderzeichen H, H +t, H -t
        ElseIf t.ToLower = "h" Then
            ' After ToLower: h is today, g yesterday, m tomorrow, v two days back and ü two days
            ' ahead.
            m_TextWert = Date.Today.ToShortDateString

        ElseIf t.ToLower = "g" Then
            Dim d As Date = Date.Today
            d = d.AddDays(-1)
            m_TextWert = d.ToShortDateString

        ElseIf t.ToLower = "m" Then
            Dim d As Date = Date.Today
            d = d.AddDays(1)
            m_TextWert = d.ToShortDateString

        ElseIf t.ToLower = "v" Then
            Dim d As Date = Date.Today
            d = d.AddDays(-2)
            m_TextWert = d.ToShortDateString

        ElseIf t.ToLower = "ü" Then
            Dim d As Date = Date.Today
            d = d.AddDays(2)
            m_TextWert = d.ToShortDateString

        ElseIf t.StartsWith("+") Then
            Try
                ' "+3" gives three days ahead, while "+x" fails conversion and sets the error.
                Dim Tage As Integer = t.Substring(1)
                Dim d As Date = Date.Today
                d = d.AddDays(Tage)
                m_TextWert = d.ToShortDateString

            Catch ex As Exception
                m_HasError = True
            End Try

        ElseIf t.StartsWith("-") Then
            Try
                ' Signed input reaches these branches before IsNumeric, so "-5" is read as a day
                ' offset, not as a number.
                Dim Tage As Integer = t.Substring(1)
                Dim d As Date = Date.Today
                d = d.AddDays(Tage * -1)
                m_TextWert = d.ToShortDateString

            Catch ex As Exception
                m_HasError = True
            End Try

        '############ DDMMYY
        ElseIf IsNumeric(t) Then
            Try
                ' "010324" splits into day 01, month 03 and year "24", and "01032024" takes year
                ' 2024. Fewer than six digits is an error.
                If t.Length > 5 Then
                    Try
                        Dim tg As String = t.Substring(0, 2)
                        Dim mt As String = t.Substring(2, 2)
                        Dim jr As String = t.Substring(4)

                        Dim j As Integer = GetJahr(jr)

                        ' If the year is rejected, the raw digits stay in TextWert and the final
                        ' CDate check decides.
                        If j <> -1 Then
                            Dim d As New Date(j, mt, tg)
                            m_TextWert = d.ToShortDateString
                        End If

                    Catch ex As Exception
                        m_HasError = True
                    End Try
                Else
                    m_HasError = True
                End If
            Catch ex As Exception
                m_HasError = True
            End Try
        End If

        ' Empty input skips the check, so blank text is not an error and Datum returns Nothing.
        If m_HasError = False AndAlso m_TextWert <> "" Then
            Try
                Dim d As Date = CDate(m_TextWert)
            Catch ex As Exception
                m_HasError = True
            End Try
        End If

    End Sub

    Private Function GetJahr(ByVal JahrTeil As String) As Integer
        Try
            Dim Jahr As Integer = JahrTeil.Trim
            ' A four-digit year from 1851 to 2099 is taken as is.
            If Jahr > 1850 AndAlso Jahr < 2100 Then Return Jahr

            If Jahr < 100 Then
                ' If Today.Year + 10 is 2035, Jahrhundert is 2000 and Grenzjahr is 35, so "36"
                ' becomes 1936 and "35" becomes 2035.
                Dim Jahrhundert As Integer = (Date.Today.Year + 10).ToString.Substring(0, 2) * 100
                Dim Grenzjahr As Integer = Date.Today.Year + 10 - Jahrhundert

                If Jahr > Grenzjahr Then Return Jahr + Jahrhundert - 100
                Return Jahr + Jahrhundert
            End If
        Catch ex As Exception
        End Try

        ' -1 covers non-numeric text and years from 100 to 1850 or from 2100 upwards.
        Return -1
    End Function

    Private m_TextWert As String = ""
    Public ReadOnly Property HasError() As Boolean
        Get
            Return m_HasError
        End Get
    End Property
    Public ReadOnly Property Datum() As Date
        Get
            ' Nothing as a Date is Date.MinValue.
            If m_HasError = True Then Return Nothing

            If m_TextWert = "" Then Return Nothing
            ' The string is converted to Date using the current culture, as the CDate check in the
            ' constructor does.
            Return m_TextWert
        End Get
    End Property
    Public ReadOnly Property TextWert() As String
        Get
            Return m_TextWert
        End Get
    End Property
End Class
