' Holds a single title text, built empty, from a string, or from an XML node's Text attribute.
' Write_XML writes only that attribute, so the caller opens and closes the element around it.
Imports System.Xml

Public Class Titel

    Private m_Text As String = ""

    Public Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
        End Set
    End Property

    Public Sub New()

    End Sub

    Public Sub New(ByVal Text As String)

        m_Text = Text

    End Sub

    Public Sub New(ByVal Nd As XmlNode)

        m_Text = Nd.Attributes("Text").Value

    End Sub

    Public Overrides Function ToString() As String

        Return m_Text

    End Function

    Public Sub Write_XML(ByVal writer As XmlTextWriter)

        writer.WriteAttributeString("Text", m_Text)

    End Sub

End Class
