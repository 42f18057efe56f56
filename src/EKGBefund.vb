''' <summary>
''' Holds an ECG finding whose sentence is rebuilt from its axis type, absolute-arrhythmia flag and
''' rate. Each setter compares the value before assigning it, so CreateNewText runs only on real
''' changes. CreateNewText updates Text, calls ValidateText and raises TextChanged only when the new
''' sentence differs from the current one. The XML constructor writes the loaded values straight
''' into the fields, so loading does not rebuild the text. Write_XML adds the four values after the
''' base attributes, and Write_TypeXML tags the entry so the list loader can recreate this class.
''' </summary>
Public Class EKGBefund
    Inherits BefundTextEintrag
    Public Event SelfEdited_Changed()
    Public Event TextChanged()
    Private m_SelfEdited As Boolean = False
    Public Property SelfEdited() As Boolean
        Get
            Return m_SelfEdited
        End Get
        Set(ByVal value As Boolean)
            ' SelfEdited_Changed is raised only when the flag actually flips; unlike the other
            ' properties, this one does not regenerate the text.
            If m_SelfEdited <> value Then
                m_SelfEdited = value
                RaiseEvent SelfEdited_Changed()
            End If
        End Set
    End Property
    Private m_LageTyp As EKGLageTypen = EKGLageTypen.Linkstyp
    Public Property LageTyp() As EKGLageTypen
        Get
            Return m_LageTyp
        End Get
        Set(ByVal value As EKGLageTypen)
            If m_LageTyp <> value Then
                m_LageTyp = value
                CreateNewText()
            End If
        End Set
    End Property
    Private m_AbsoluteArrhythmie As Boolean = False
    Public Property AbsoluteArrhythmie() As Boolean
        Get
            Return m_AbsoluteArrhythmie
        End Get
        Set(ByVal value As Boolean)
            If m_AbsoluteArrhythmie <> value Then
                m_AbsoluteArrhythmie = value
                CreateNewText()
            End If
        End Set
    End Property
    ''' <summary>
    ''' The default of 72 lies in the 60–100 band, so a new entry reads "Linkstyp, Sinusrhythmus,
    ''' Herzfrequenz 72/min., normale Erregungsausbreitung und -rückbildung."
    ''' </summary>
    Private m_Frequenz As Integer = 72
    Public Property Frequenz() As Integer
        Get
            Return m_Frequenz
        End Get
        Set(ByVal value As Integer)
            If m_Frequenz <> value Then
                m_Frequenz = value
                CreateNewText()
            End If
        End Set
    End Property
    Public Sub New(ByVal Parent As BefundTextEintragsListe)
        MyBase.New(Parent)
        m_Kategorie = "EKG"
        ' Builds the initial sentence from the field defaults: Linkstyp, no arrhythmia, 72/min.
        CreateNewText()
    End Sub
    Public Sub New(ByVal Parent As BefundTextEintragsListe, ByVal Nd As Xml.XmlNode)
        MyBase.New(Parent, Nd)
        ' Each of the four attributes must be present. LageTyp is read back from the integer
        ' string that Write_XML stores, and the Booleans are read from their ToString form.
        m_LageTyp = Nd.Attributes("LageTyp").Value
        m_AbsoluteArrhythmie = Nd.Attributes("AbsoluteArrhythmie").Value
        m_SelfEdited = Nd.Attributes("SelfEdited").Value
        m_Frequenz = Nd.Attributes("Frequenz").Value
    End Sub
    Public Overrides Sub Write_XML(ByVal Writer As System.Xml.XmlTextWriter)
        MyBase.Write_XML(Writer)
        Writer.WriteAttributeString("AbsoluteArrhythmie", m_AbsoluteArrhythmie.ToString)
        Writer.WriteAttributeString("SelfEdited", m_SelfEdited.ToString)
        Writer.WriteAttributeString("Frequenz", m_Frequenz.ToString)
        ' The enum is stored as its numeric value, not its name.
        Writer.WriteAttributeString("LageTyp", (CType(m_LageTyp, Integer)).ToString)
    End Sub
    Public Overrides Sub Write_TypeXML(ByVal Writer As System.Xml.XmlTextWriter)
        ' The list's XML constructor matches this "EKG" value to recreate an EKGBefund.
        Writer.WriteAttributeString("Typ", "EKG")
    End Sub
    Private Sub CreateNewText()
        Dim NeuerText As String = ""
        ' With absolute arrhythmia the axis type is ignored and only the rate band is reported:
        ' above 100 is tachy, below 60 is brady, and 60 to 100 inclusive is plain absolute
        ' arrhythmia. For example, 110 gives "Tachyarrhythmie bei Vorhofflimmmern, mittlere
        ' Frequenz 110/min."
        If m_AbsoluteArrhythmie Then
            If m_Frequenz > 100 Then
                NeuerText = "Tachyarrhythmie bei Vorhofflimmmern, mittlere Frequenz " & m_Frequenz.ToString & "/min."
            ElseIf m_Frequenz < 60 Then
                NeuerText = "Bradyarrhythmie bei Vorhofflimmmern, mittlere Frequenz " & m_Frequenz.ToString & "/min."
            Else
                NeuerText = "Absolute Arrythmie bei Vorhofflimmmern, mittlere Frequenz " & m_Frequenz.ToString & "/min."
            End If
        Else
            ' An enum value not listed here leaves the sentence empty, and the rhythm part is then
            ' appended to it.
            Select Case m_LageTyp
                Case EKGLageTypen.Indifferenztyp
                    NeuerText = "Indifferenztyp"
                Case EKGLageTypen.Linkstyp
                    NeuerText = "Linkstyp"
                Case EKGLageTypen.Rechtstyp
                    NeuerText = "Rechtstyp"
                Case EKGLageTypen.Sagittaltyp
                    NeuerText = "Sagittaltyp"
                Case EKGLageTypen.Steiltyp
                    NeuerText = "Steiltyp"
                Case EKGLageTypen.UeLinkstyp
                    NeuerText = "Überdrehter Linkstyp"
                Case EKGLageTypen.UeRechtstyp
                    NeuerText = "Überdrehter Rechtstyp"
            End Select
            ' A rate of 0 adds "Sinusrhythmus" with no Herzfrequenz clause. For example, Steiltyp
            ' with 0 gives "Steiltyp, Sinusrhythmus, normale Erregungsausbreitung und
            ' -rückbildung."
            If m_Frequenz <> 0 Then
                If m_Frequenz > 100 Then
                    NeuerText &= ", Sinustachykardie, "
                ElseIf m_Frequenz < 60 Then
                    NeuerText &= ", Sinusbradykardie, "
                Else
                    NeuerText &= ", Sinusrhythmus, "
                End If
                NeuerText &= "Herzfrequenz " & m_Frequenz.ToString & "/min., "
            Else
                NeuerText &= ", Sinusrhythmus, "
            End If
            NeuerText &= "normale Erregungsausbreitung und -rückbildung."
        End If
        ' With absolute arrhythmia on, changing LageTyp rebuilds an identical sentence, so this
        ' check suppresses ValidateText and the TextChanged event in that case.
        If Text <> NeuerText Then
            Text = NeuerText
            ValidateText()
            RaiseEvent TextChanged()
        End If
    End Sub
    Public Overrides Function IsEmpty() As Boolean
        ' Because this is never empty, the list's Write_XML and GetColorStrings never skip an ECG
        ' entry.
        Return False
    End Function
    Public Overrides Function CreateControl() As IEditorControlItem
        ' Creates a collapsed editor item; the overload below lets the caller choose.
        Return New EKGEditorItem(Me, False)
    End Function
    Public Overrides Function CreateControl(ByVal Expanded As Boolean) As IEditorControlItem
        Return New EKGEditorItem(Me, Expanded)
    End Function
End Class
