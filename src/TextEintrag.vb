''' <summary>
''' Holds one free-text entry together with an "important" flag, read from and written to the XML
''' attributes "wichtig" and "Text". Setting Wichtig reports a change to the parent list every time,
''' even when the value is unchanged. The Text setter only trims and stores the value; the change is
''' reported later through ValidateText, which also asks the parent to validate for a new item. An
''' entry counts as empty when its text is blank.
''' </summary>
Public Class TextEintrag
    Inherits ChangeListItem
    Private m_Wichtig As Boolean = False
    Private m_Text As String = ""
    Private m_Parent As TextEintragsListe

    Public Sub New(ByVal Parent As TextEintragsListe)
        m_Parent = Parent
    End Sub
    Public Sub New(ByVal Parent As TextEintragsListe, ByVal Nd As Xml.XmlNode)
        m_Parent = Parent
        Me.m_Wichtig = CType(Nd.Attributes("wichtig").Value, Boolean)
        m_Text = Nd.Attributes("Text").Value
    End Sub

    Public Sub Write_XML(ByVal Writer As System.Xml.XmlTextWriter)
        Writer.WriteAttributeString("wichtig", m_Wichtig.ToString)
        Writer.WriteAttributeString("Text", m_Text)
    End Sub

    Public Property Wichtig() As Boolean
        Get
            Return Me.m_Wichtig
        End Get
        Set(ByVal Value As Boolean)
            Me.m_Wichtig = Value
            Me.m_Parent.RaiseChanged("Wichtig")
        End Set
    End Property

    Public Property Text() As String
        Get
            Return Me.m_Text
        End Get
        Set(ByVal Value As String)
            Me.m_Text = Value.Trim
        End Set
    End Property

    Public Sub ValidateText()
        Me.m_Parent.RaiseChanged("Text")
        Me.m_Parent.ValidateForNewItem()
    End Sub
    Public Overrides Sub ValidateForNewItem()
        Me.m_Parent.ValidateForNewItem()
    End Sub
    Public Overrides Function IsEmpty() As Boolean
        If m_Text.Trim = "" Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Overrides Function CreateControl() As Visite.IEditorControlItem
        Return New TextEintragEditorItem(Me)
    End Function
End Class
