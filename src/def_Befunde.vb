' Keeps a list of findings entries that is built with a trailing blank BefundTextEintrag, which
' sorting and the special-entry creators keep in last place. The XML constructor picks each
' entry's class from the Typ attribute of its Eintrag node. Write_XML saves only non-empty
' entries, and GetColorStrings turns them into coloured text runs for display.
' BefundTextEintragComparer orders entries by calendar day, then by category.
Imports System.Windows.Forms
Imports Visite.PrintSowas
Imports System.Collections.Generic

Public Class BefundTextEintragsListe
    Inherits TempItemList(Of BefundTextEintrag)

    Public Overrides Function CreateNewItem() As Visite.ChangeListItem
        Return New BefundTextEintrag(Me)
    End Function
    Public Sub New()
        ' A new list starts with a single blank entry that serves as the input slot.
        Add(New BefundTextEintrag(Me))
    End Sub
    Public Sub New(ByVal xNd As Xml.XmlNode)
        For Each Nd As Xml.XmlNode In xNd.ChildNodes
            With Nd
                If .Name = "Eintrag" Then
                    Dim Handled As Boolean = False
                    ' An empty Typ, an unrecognised Typ, or no Typ attribute at all falls back to
                    ' a plain BefundTextEintrag through Handled. "EKG" and "Labor1" map to their
                    ' subclasses.
                    For Each Attr As Xml.XmlAttribute In Nd.Attributes
                        If Attr.Name = "Typ" Then
                            If Attr.Value = "" Then
                                Add(New BefundTextEintrag(Me, Nd))
                                Handled = True
                            ElseIf Attr.Value = "EKG" Then
                                Add(New EKGBefund(Me, Nd))
                                Handled = True
                            ElseIf Attr.Value = "Labor1" Then
                                Add(New LaborBefund(Me, Nd))
                                Handled = True
                            End If
                        End If
                    Next
                    If Not Handled Then
                        Add(New BefundTextEintrag(Me, Nd))
                    End If
                End If
            End With
        Next
        ' After the loaded entries a blank entry is appended, as in the parameterless constructor.
        Add(New BefundTextEintrag(Me))
    End Sub
    Public Sub Write_XML(ByVal Writer As Xml.XmlTextWriter)
        With Me
            For Each BT As BefundTextEintrag In Me
                ' Entries whose IsEmpty is true are not written; the loader appends its own blank
                ' entry in any case.
                If Not BT.IsEmpty Then
                    Writer.WriteStartElement("Eintrag")
                    BT.Write_XML(Writer)
                    Writer.WriteEndElement()
                End If
            Next
        End With
    End Sub
    Public Overrides Sub SortList()
        ' The last entry is removed before sorting and re-added afterwards, so the blank input
        ' slot stays at the end. This relies on the list holding at least one entry.
        Dim LeerEintrag As BefundTextEintrag = Me(Count - 1)
        RemoveAt(Count - 1)
        Sort(New BefundTextEintragComparer)
        Add(LeerEintrag)
        RaiseChanged("")
    End Sub
    Public Overrides Function CanSort() As Boolean
        Return True
    End Function
    Public Overrides Function GetColorStrings() As System.Collections.Generic.List(Of Visite.ColorString)
        With Me
            Dim Liste As New List(Of ColorString)
            Dim DatumText As String
            ' Dates before this cutoff are treated as unset and shown without a date. Other dates
            ' get " d.M.", so 5 March becomes " 5.3.".
            Dim begin As DateTime = New DateTime(1860, 1, 1)
            For Each BT As BefundTextEintrag In Me
                If Not BT.IsEmpty Then
                    If BT.Datum < begin Then
                        DatumText = ""
                    Else
                        DatumText = " " & Format(BT.Datum, "d.M.")
                    End If
                    ' Each entry yields three runs: a middle-dot bullet, the category plus date in
                    ' ZimmerColor, and the text. When Wichtig is set, the bullet and the text use
                    ' WarningColor.
                    If BT.Wichtig Then
                        Liste.Add(New ColorString(Chr(183), ColorLib.WarningColor))
                        Liste.Add(New ColorString(BT.Kategorie & DatumText, ColorLib.ZimmerColor))
                        Liste.Add(New ColorString(BT.Text, ColorLib.WarningColor))
                    Else
                        Liste.Add(New ColorString(Chr(183)))
                        Liste.Add(New ColorString(BT.Kategorie & DatumText, ColorLib.ZimmerColor))
                        Liste.Add(New ColorString(BT.Text))
                    End If
                End If
            Next
            Return Liste
        End With
    End Function
    Public Overrides Function HeaderControl() As System.Windows.Forms.Control
        Return New BefundHeader
    End Function

    Public Sub CreateEKGBefund()
        Dim newitem As New EKGBefund(Me)
        ' The new item is inserted before the trailing blank entry so that the blank entry stays
        ' last. RaiseSpecialItemCreated then hands the new item to listeners.
        Insert(Count - 1, newitem)
        RaiseSpecialItemCreated(newitem)
        RaiseChanged("")
    End Sub
    Public Sub CreateLaborBefund()
        Dim newitem As New LaborBefund(Me)
        Insert(Count - 1, newitem)
        RaiseSpecialItemCreated(newitem)
        RaiseChanged("")
    End Sub
End Class

Public Class BefundTextEintragComparer
    Implements IComparer(Of BefundTextEintrag)
    Public Function Compare(ByVal x As Visite.BefundTextEintrag, ByVal y As Visite.BefundTextEintrag) As Integer Implements System.Collections.Generic.IComparer(Of Visite.BefundTextEintrag).Compare
        ' Only the date part is compared, so entries on the same day sort by category text
        ' regardless of their time of day.
        If x.Datum.Date = y.Datum.Date Then
            Return x.Kategorie.CompareTo(y.Kategorie)
        Else
            Return x.Datum.Date.CompareTo(y.Datum.Date)
        End If
    End Function
End Class
