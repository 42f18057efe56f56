' Holds one finding entry with text, category, date, importance flag and printed flag, loaded from
' and written to XML attributes. Setters trim text values and clear Printed when a value changes.
' Only Wichtig notifies the parent list at once. Text, category and date reach the parent through
' the Validate methods, which the editor row calls. CreateControl builds the BefundEditorItem row
' that edits this entry.
Imports System.Xml
Public Class BefundTextEintrag
    Inherits ExpandibleItem

    Private m_Wichtig As Boolean = False
    Friend m_Text As String = ""
    Friend m_Kategorie As String = ""
    ''' <summary>
    ''' Defaults to True, so a new entry counts as printed until a setter changes a value.
    ''' </summary>
    Private m_Printed As Boolean = True
    ' true: wurde schon gedruckt, false: wurde noch nicht gedruckt

    Friend m_Datum As Date = Nothing
    ''' <summary>
    ''' Must not be Nothing, because the setter of Wichtig and all Validate methods call it.
    ''' </summary>
    Private m_Parent As Visite.BefundTextEintragsListe

    Public Sub New(ByVal Parent As BefundTextEintragsListe)
        m_Parent = Parent
    End Sub

    ''' <summary>
    ''' All five attributes must be present. A missing one makes Attributes return Nothing, and
    ''' reading Value then throws.
    ''' </summary>
    Public Sub New(ByVal Parent As BefundTextEintragsListe, _
                   ByVal Nd As XmlNode)
        m_Parent = Parent
        m_Wichtig = CBool(Nd.Attributes("wichtig").Value)
        m_Datum = CDate(Nd.Attributes("Datum").Value)
        m_Text = Nd.Attributes("Text").Value
        m_Kategorie = Nd.Attributes("Kategorie").Value
        m_Printed = CBool(Nd.Attributes("Printed").Value)

    End Sub

    Public Overridable Sub Write_XML(ByVal Writer As XmlTextWriter)
        Me.Write_TypeXML(Writer)
        ' Written with ToString and read back with CDate, so both steps depend on the current
        ' culture's date format.
        Writer.WriteAttributeString("Datum", m_Datum.ToString())
        Writer.WriteAttributeString("wichtig", m_Wichtig.ToString())
        Writer.WriteAttributeString("Text", m_Text)
        Writer.WriteAttributeString("Kategorie", m_Kategorie)
        Writer.WriteAttributeString("Printed", m_Printed.ToString())
    End Sub

    ''' <summary>
    ''' Overridable so that subclasses can write their own Typ value.
    ''' </summary>
    Public Overridable Sub Write_TypeXML(ByVal Writer As XmlTextWriter)
        Writer.WriteAttributeString("Typ", "")
    End Sub

    Public Property Wichtig() As Boolean
        Get
            Return m_Wichtig
        End Get
        Set(ByVal value As Boolean)
            If m_Wichtig <> value Then
                m_Wichtig = value
                m_Parent.RaiseChanged("Wichtig")
                m_Printed = False
            End If
        End Set
    End Property

    Public Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            ' Compared after trimming, so whitespace-only changes neither store anything nor clear
            ' Printed. value must not be Nothing.
            If m_Text <> value.Trim Then
                m_Text = value.Trim()
                m_Printed = False
            End If
        End Set
    End Property

    Public Property Kategorie() As String
        Get
            Return m_Kategorie
        End Get
        Set(ByVal value As String)
            If m_Kategorie <> value.Trim() Then
                m_Kategorie = value.Trim()
                m_Printed = False
            End If
        End Set
    End Property

    Public Property Datum() As Date
        Get
            Return m_Datum
        End Get
        Set(ByVal value As Date)
            If m_Datum <> value Then
                m_Datum = value
                m_Printed = False
            End If
        End Set
    End Property

    Public Property Printed() As Boolean
        Get
            Return m_Printed
        End Get
        Set(ByVal value As Boolean)
            m_Printed = value
        End Set
    End Property

    Public Sub ValidateText()
        m_Parent.RaiseChanged("Text")
        m_Parent.ValidateForNewItem()
    End Sub

    Public Sub ValidateKategorie()
        m_Parent.RaiseChanged("Kategorie")
        m_Parent.ValidateForNewItem()
    End Sub

    Public Sub ValidateDatum()
        m_Parent.RaiseChanged("Datum")
    End Sub

    ''' <summary>
    ''' Date and importance are ignored, so an entry with only a date still counts as empty.
    ''' </summary>
    Public Overrides Function IsEmpty() As Boolean
        If m_Text = "" AndAlso m_Kategorie = "" Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Overrides Function CreateControl() As Visite.IEditorControlItem
        Return New Visite.BefundEditorItem(Me)
    End Function

    ''' <summary>
    ''' Expanded is ignored, and the same row as the overload without it is returned.
    ''' </summary>
    Public Overrides Function CreateControl(ByVal Expanded As Boolean) As Visite.IEditorControlItem
        Return New Visite.BefundEditorItem(Me)
    End Function

    Public Function CreateLabel(ByVal ShowDate As Boolean) As String
        Dim DatumText As String = ""

        Dim BaseDate As New Date(1860, 1, 1)
        ' Only dates after 1 January 1860 are added. For example, category "Labor" with 5 March
        ' gives "Labor 05.03".
        If ShowDate AndAlso m_Datum > BaseDate Then
            DatumText = " " & Format(m_Datum, "dd.MM")
        End If

        Return m_Kategorie + DatumText
    End Function

    Public Overrides Sub ValidateForNewItem()
        Me.m_Parent.ValidateForNewItem()
    End Sub

End Class
