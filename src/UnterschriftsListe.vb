''' <summary>
''' List of signature entries that always ends with a blank entry for new input. Entries are loaded
''' from "Eintrag" child nodes, and only non-empty ones are written back. The list is not sortable,
''' provides no color strings, and supplies UnterschriftEditorHeader as its column header.
''' </summary>
Public Class UnterschriftsListe
	Inherits TempItemList(Of Unterschrift)

	Public Overrides Function CreateNewItem() As ChangeListItem
		Return New Unterschrift(Me)
	End Function

	Public Sub New()
		MyBase.New()

           ' A new list starts with one blank entry to type into.
           Add(New Unterschrift(Me))
	End Sub

	Public Sub New(ByVal xNd As System.Xml.XmlNode)
		MyBase.New()

		For Each xChild As System.Xml.XmlNode In xNd.ChildNodes
			If xChild.Name = "Eintrag" Then
				Add(New Unterschrift(Me, xChild))
			End If
		Next

		' After loading, appends the blank input entry, since saving never writes empty entries.
		Add(New Unterschrift(Me))
	End Sub

	Public Sub Write_XML(ByVal Writer As System.Xml.XmlTextWriter)
		For Each item As Unterschrift In Me
			' Skips empty entries, such as the trailing blank one, so they are not saved.
			If Not item.IsEmpty() Then
				Writer.WriteStartElement("Eintrag")
				item.Write_XML(Writer)
				Writer.WriteEndElement()
			End If
		Next
	End Sub

	Public Overrides Function CanSort() As Boolean
		Return False
	End Function

	Public Overrides Function GetColorStrings() As System.Collections.Generic.List(Of ColorString)
		Return Nothing
	End Function

	Public Overrides Function HeaderControl() As System.Windows.Forms.Control
		Return New UnterschriftEditorHeader()
	End Function

	Public Sub New(ByVal Original As UnterschriftsListe)
		MyBase.New()
		' Copies every entry, including the trailing blank one, so no extra blank is added here.
		For Each Item As Unterschrift In Original
			Add(New Unterschrift(Me, Item))
		Next
	End Sub
End Class
