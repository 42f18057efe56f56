' A list of text entries that ends with one blank entry for new input. Both constructors append
' that blank entry, and when loading from XML it comes after the "Eintrag" child nodes. Writing
' XML and building ColorString bullet lines (Chr(183), a space, then the text) both skip empty
' entries, so the blank is neither saved nor shown. SortList detaches the last entry, sorts the
' rest with EinfachTextEintragComparer, appends the last entry again and raises a change with an
' empty name, so the blank stays at the end.
Partial Public Class EinfachTextEintragsListe
    Inherits TempItemList(Of EinfachTextEintrag)
    Public Overrides Function CreateNewItem() As ChangeListItem
        Return New EinfachTextEintrag(Me)
    End Function

    Public Sub New()
        MyBase.New()
        Add(New EinfachTextEintrag(Me))

    End Sub

    Public Sub New(xNd As System.Xml.XmlNode)
        MyBase.new()
        For Each Nd As Xml.XmlNode In xNd.ChildNodes
            If Nd.Name = "Eintrag" Then
                Add(New EinfachTextEintrag(Me, Nd))
            End If
        Next
        Add(New EinfachTextEintrag(Me))
    End Sub

    Public Sub Write_XML(Writer As System.Xml.XmlTextWriter)
        For Each Eintrag As EinfachTextEintrag In Me
            If Not Eintrag.IsEmpty Then
                Writer.WriteStartElement("Eintrag")
                Eintrag.Write_XML(Writer)
                Writer.WriteEndElement()
            End If
        Next
    End Sub

    Public Overrides Sub SortList()
        Dim lastItem As EinfachTextEintrag = Me(Me.Count - 1)
        Me.RemoveAt(Me.Count - 1)
        MyBase.Sort(New EinfachTextEintragComparer)
        Me.Add(lastItem)
        RaiseChanged("")
    End Sub

    Public Overrides Function CanSort() As Boolean
        Return True
    End Function

    Public Overrides Function GetColorStrings() As List(Of ColorString)


        Dim CSList As New List(Of ColorString)
        For Each Item As EinfachTextEintrag In Me
            If Not Item.IsEmpty Then
                CSList.Add(New ColorString(Chr(183) & " " & Item.Text))
            End If
        Next

        Return CSList

    End Function
    Public Overrides Function HeaderControl() As System.Windows.Forms.Control
        Return New EinfachTextEintragHeader
    End Function

End Class
