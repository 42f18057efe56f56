''' <summary>
''' List of text entries. The parameterless and XML constructors both append one blank entry, so
''' there is always a row for new text, and the XML constructor reads every child element named
''' Eintrag. Write_XML saves only non-empty entries, each as an Eintrag element, so the blank row is
''' dropped on save and added again on load. GetColorStrings turns each non-empty entry into a line
''' prefixed with Chr(183) and a space, using the warning colour for important entries. Sorting is
''' turned off.
''' </summary>
Public Class TextEintragsListe
    Inherits TempItemList(Of TextEintrag)

    Public Overrides Function CreateNewItem() As ChangeListItem
        Return New TextEintrag(Me)
    End Function
    Public Sub New()
        MyBase.New()
        Me.Add(New TextEintrag(Me))
    End Sub
    Public Sub New(ByVal xNd As Xml.XmlNode)
        MyBase.New()
        For Each nd As Xml.XmlNode In xNd.ChildNodes
            If nd.Name = "Eintrag" Then Me.Add(New TextEintrag(Me, nd))
        Next
        Me.Add(New TextEintrag(Me))
    End Sub
    Public Sub Write_XML(ByVal Writer As System.Xml.XmlTextWriter)
        For Each Eintrag As TextEintrag In Me
            If Not Eintrag.IsEmpty Then
                Writer.WriteStartElement("Eintrag")
                Eintrag.Write_XML(Writer)
                Writer.WriteEndElement()
            End If
        Next
    End Sub
    Public Overrides Function CanSort() As Boolean
        Return False
    End Function
    Public Overrides Function GetColorStrings() As System.Collections.Generic.List(Of Visite.ColorString)
        Dim CSList As New List(Of ColorString)
        For Each T As TextEintrag In Me
            If Not T.IsEmpty Then
                Dim strText As String = Chr(183) & " " & T.Text
                If T.Wichtig Then
                    CSList.Add(New ColorString(strText, ColorLib.WarningColor))
                Else
                    CSList.Add(New ColorString(strText))
                End If
            End If
        Next
        Return CSList
    End Function
    Public Overrides Function HeaderControl() As System.Windows.Forms.Control
        Return New TextEintragHeader
    End Function
End Class
