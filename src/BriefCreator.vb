''' <summary>
''' Builds a patient's discharge letter in Word from a template, all inside the constructor. It
''' refuses to start without at least one non-empty diagnosis, then lets the user confirm admission
''' and discharge dates and the discharge medication, and writes those back into the patient. Each
''' template bookmark is filled through WriteText, InsertBookmark and InsertTable, which all append
''' at the end of a shared range so the text flows in order. Two inserted bookmarks then mark the
''' diagnosis lines, which get bullets. The document is saved under a unique name in the letters
''' folder, the name is recorded on the patient and the COM references are released.
''' </summary>
Public Class BriefCreator

    Private m_Pat As Patient

    Public Sub New(ByVal Pat As Patient, ByVal IstKurzBrief As Boolean)
        m_Pat = Pat

        ' Findings dated on or before this date get no "am <date>" part in their heading.
        Dim BaseDate As DateTime = New DateTime(1860, 1, 1)
        Dim msg As List(Of String) = New List(Of String)

        Dim DiasDa As Boolean = False
        For Each Diagnose As TextEintrag In Pat.Diagnosen
            If Not Diagnose.IsEmpty Then
                DiasDa = True
                Exit For
            End If
        Next

        If DiasDa = False Then msg.Add("keine Diagnosen angegeben")

        If msg.Count > 0 Then
            ' Messages are joined with a comma and line break, closed with a period and
            ' capitalised, e.g. "keine Diagnosen angegeben" becomes "Keine Diagnosen angegeben.".
            Dim Message As String = Join(msg.ToArray, "," & vbCrLf)
            Message = Message & "."
            Message = Message.Substring(0, 1).ToUpper & Message.Substring(1)
            MessageBox.Show(Message, "Visite", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            Dim frm As New frm_EntlassungsMedikation(Pat)
            ' Cancelling the dialog leaves before the patient's dates or medication are touched.
            If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then
                frm.Dispose()
                Exit Sub
            End If

            Dim pardat As New ParsedDate(frm.ValidatedDateTextBoxAufnahme.Text)
            Pat.Aufnahmedatum = pardat.Datum

            pardat = New ParsedDate(frm.ValidatedDateTextBoxEntlassung.Text)
            Pat.Entlassungsdatum = pardat.Datum


            ' The patient's medication is replaced by new entries built from the dialog's list,
            ' with the patient's list passed as their first argument.
            Pat.Medikamente.Clear()
            For Each vrdn As MedikamentVerordnung In frm.Medi
                Pat.Medikamente.Add(New MedikamentVerordnung(Pat.Medikamente, vrdn))
            Next
            frm.Dispose()


            Dim Wapp As Word.Application = New Word.Application
            Dim WDoc As Word.Document = Wapp.Documents.Add(DataProvider.DataPath & "\Briefvorlage.dot")
            ' Word is made visible and never quit here, so the finished letter stays open for the
            ' user.
            Wapp.Visible = True


            Dim tmpAerzte As List(Of Arzt) = New List(Of Arzt)
            ' Each doctor label is made active in the provider to fetch its full doctor record;
            ' the first doctor becomes the addressee and any others are listed under
            ' Nachrichtlich.
            For Each arztlabel As ArztLabel In Pat.Aerzte
                DataProvider.ArztProvider.SetActive(arztlabel)
                tmpAerzte.Add(DataProvider.ArztProvider.ActiveEditArzt)
            Next


            Dim bm As Word.Bookmark
            For Each bm In WDoc.Bookmarks

                ' rng is a reference to the bookmark's range; every helper collapses it to its end
                ' before writing, so each section continues right after the previous text.
                Dim rng As Word.Range = bm.Range

                If bm.Name = "Anschrift" Then
                    If tmpAerzte.Count > 0 Then rng.Text = tmpAerzte(0).AdressAnsicht
                ElseIf bm.Name = "Datum" Then
                    WriteText(rng, False, Date.Today.ToShortDateString)

                ElseIf bm.Name = "Betreff" Then
                    If IstKurzBrief Then
                        WriteText(rng, True, "Kurzbrief")
                    End If
                ElseIf bm.Name = "Nachrichtlich" Then
                    If tmpAerzte.Count > 1 Then
                        WriteText(rng, False, "Nachrichtlich:" & vbCrLf)
                        For i As Integer = 1 To tmpAerzte.Count - 1
                            ' Address lines are joined on one line and the gaps left by blank
                            ' lines are removed, e.g. "Dr. A" + blank + "Street" gives "Dr. A, ,
                            ' Street" and then "Dr. A, Street".
                            Dim s As String = tmpAerzte(i).AdressAnsicht.Replace(vbCrLf, ", ")
                            s = s.Replace(", , ", ", ")
                            WriteText(rng, False, s & vbCrLf)
                        Next

                    End If
                ElseIf bm.Name = "Brieftext" Then


                    Dim anrede As String

                    If tmpAerzte.Count > 0 Then
                        anrede = tmpAerzte(0).Briefanrede
                    Else
                        anrede = "Sehr geehrte Kollegen,"
                    End If

                    WriteText(rng, False, anrede & vbCrLf & vbCrLf)

                    If Pat.Geschlecht = Geschlechter.maennlich Then
                        WriteText(rng, False, "wir berichten über den stationären Aufenthalt des Patienten ")
                    Else
                        WriteText(rng, False, "wir berichten über den stationären Aufenthalt der Patientin ")
                    End If

                    WriteText(rng, True, Pat.Nachname & ", " & Pat.Vorname & " ")
                    WriteText(rng, False, "geb. ")
                    WriteText(rng, True, Pat.Geburtsdatum.ToShortDateString & " ")

                    WriteText(rng, False, "im Zeitraum vom ")
                    WriteText(rng, True, Pat.Aufnahmedatum.ToShortDateString & " ")

                    WriteText(rng, False, "bis ")
                    WriteText(rng, True, Pat.Entlassungsdatum.ToShortDateString)

                    WriteText(rng, False, "." & vbCrLf & vbCrLf)

                    WriteText(rng, True, "Diagnosen" & vbCrLf)
                    ' Zero-length bookmarks around the diagnosis lines let the bullet formatting
                    ' below find exactly this span again.
                    InsertBookmark(rng, "DiagnosenStart")
                    For Each Diagnose As TextEintrag In Pat.Diagnosen
                        If Not Diagnose.IsEmpty Then WriteText(rng, False, Diagnose.Text & vbCrLf)
                    Next
                    InsertBookmark(rng, "DiagnosenEnde")
                    WriteText(rng, False, vbCrLf)

                    WriteText(rng, True, "Befunde" & vbCrLf)
                    For Each bef As BefundTextEintrag In Pat.Befunde
                        If Not bef.IsEmpty Then
                            Dim tx As String = ""

                            Dim found As BefundStichwort = Nothing

                            ' The heading uses the keyword's full word when a keyword's short word
                            ' equals the category exactly (case-sensitive here), otherwise the
                            ' category itself, e.g. "EKG" with full word "Elektrokardiogramm"
                            ' gives "Elektrokardiogramm am <date>: " in bold.
                            For Each ws As BefundStichwort In DataProvider.BefundStichworte
                                If ws.KurzWort = bef.Kategorie Then
                                    found = ws
                                    Exit For
                                End If
                            Next
                            If found Is Nothing Then
                                tx = tx & " " & bef.Kategorie
                            Else
                                tx = tx & " " & found.Wort
                            End If
                            If bef.Datum > BaseDate Then tx = tx & " am " & bef.Datum.ToShortDateString
                            tx = tx.Trim
                            tx = tx & ": "
                            WriteText(rng, True, tx)
                            WriteText(rng, False, bef.Text & vbCrLf)
                        End If
                    Next


                    WriteText(rng, False, vbCrLf)
                    WriteText(rng, True, "Verlauf" & vbCrLf)
                    For Each FreiText As TextEintrag In Pat.FreiTexte
                        If Not FreiText.IsEmpty Then WriteText(rng, False, FreiText.Text & vbCrLf)
                    Next
                    WriteText(rng, False, vbCrLf & vbCrLf)

                    Dim medis As List(Of MedikamentVerordnung) = New List(Of MedikamentVerordnung)
                    For Each vrdn As MedikamentVerordnung In frm.Medi
                        If Not vrdn.IsEmpty Then medis.Add(vrdn)

                    Next

                    WriteText(rng, True, "Entlassungsmedikation" & vbCrLf)
                    If medis.Count = 0 Then
                        WriteText(rng, False, "keine Änderung" & vbCrLf)
                    Else
                        ' Upper bounds (Count - 1, 2) give one row per medication and three
                        ' columns: drug, dosage text, notes.
                        Dim values As String(,) = New String(medis.Count - 1, 2) {}
                        Dim i As Integer = 0
                        For Each vrdn As MedikamentVerordnung In medis
                            values(i, 0) = vrdn.Medikament
                            values(i, 1) = vrdn.MedGabeText
                            values(i, 2) = vrdn.Hinweise
                            i = i + 1
                        Next
                        ' rng is passed by reference and set to the table's range, so the
                        ' following text is written after the table.
                        InsertTable(rng, values, True)
                    End If


                    WriteText(rng, False, vbCrLf & vbCrLf)
                    WriteText(rng, False, "Mit freundlichen Grüssen" & vbCrLf & vbCrLf & vbCrLf)

                    Dim unterschriften As List(Of Unterschrift) = New List(Of Unterschrift)

                    For Each uschrift As Unterschrift In DataProvider.Unterschriften
                        If Not uschrift.IsEmpty Then unterschriften.Add(uschrift)
                    Next

                    If unterschriften.Count > 0 Then
                        ' A short letter signs with only the first non-empty signature; otherwise
                        ' every signature gets a column in a two-row table of name over rank.
                        If IstKurzBrief Then
                            WriteText(rng, False, unterschriften(0).Name & vbCrLf)
                            WriteText(rng, False, unterschriften(0).Dienstgrad)
                        Else
                            Dim unterschriften_tab(1, unterschriften.Count - 1) As String
                            Dim i As Integer = 0
                            For Each uschrift As Unterschrift In unterschriften
                                unterschriften_tab(0, i) = uschrift.Name
                                unterschriften_tab(1, i) = uschrift.Dienstgrad
                                i = i + 1
                            Next
                            InsertTable(rng, unterschriften_tab, False)
                        End If
                    End If

                End If


            Next

            Dim StartIndex As Integer = 1
            ' Both searches count a 1-based position in the document's bookmark collection, which
            ' Item then takes to fetch the two markers.
            For Each bm In WDoc.Bookmarks
                If bm.Name = "DiagnosenStart" Then Exit For
                StartIndex = StartIndex + 1
            Next
            Dim EndIndex As Integer = 1
            For Each bm In WDoc.Bookmarks
                If bm.Name = "DiagnosenEnde" Then Exit For
                EndIndex = EndIndex + 1
            Next


            ' The span runs from the start of DiagnosenStart to the start of DiagnosenEnde,
            ' covering just the diagnosis lines.
            Dim rBereich As Word.Range = WDoc.Range(WDoc.Bookmarks.Item(StartIndex).Range.Start, WDoc.Bookmarks.Item(EndIndex).Range.Start)
            rBereich.ListFormat.ApplyBulletDefault()


            Dim name As String = Pat.Nachname & " " & Pat.Vorname
            ' Characters not allowed in file names become spaces so the patient's name can be used
            ' as the file name.
            For Each c As Char In IO.Path.GetInvalidFileNameChars
                name = name.Replace(c, " ")
            Next

            Dim path As String = DataProvider.BriefePath & "\"
            Dim docname As String = name & ".doc"
            Dim nummer As Integer = 0
            ' Existing files are not overwritten: "Muster Max.doc" is followed by "Muster
            ' Max1.doc", then "Muster Max2.doc" and so on.
            While IO.File.Exists(path & docname)
                nummer = nummer + 1
                docname = name & nummer.ToString & ".doc"
            End While

            WDoc.SaveAs(path & docname)
            ' Only the file name is stored; the folder comes from DataProvider.BriefePath.
            Pat.Briefe.Add(docname)
            ' Releasing the interop wrappers and collecting drops this process's hold on Word's
            ' objects while Word keeps running.
            If Not WDoc Is Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(WDoc) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(WDoc)
            If Not Wapp Is Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(Wapp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(Wapp)
            WDoc = Nothing
            Wapp = Nothing
            System.GC.Collect()
        End If

    End Sub


    Private Sub InsertTable(ByRef Rng As Word.Range, ByVal Contents As String(,), ByVal AutoFit As Boolean)
        ' Collapsing first makes the table start after the current end instead of replacing the
        ' range's text.
        Rng.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
        ' The table has as many rows and columns as the array's two dimensions, e.g. bounds (1, 3)
        ' give 2 rows and 4 columns; Word cells are 1-based, hence the +1 below.
        Dim tbl As Word.Table = Rng.Tables.Add(Rng, Contents.GetUpperBound(0) + 1, Contents.GetUpperBound(1) + 1)
        tbl.Range.ParagraphFormat.SpaceBefore = 0
        ' Inner and outer borders are removed so the table only lays out text.
        tbl.Borders.InsideLineStyle = Word.WdLineStyle.wdLineStyleNone
        tbl.Borders.OutsideLineStyle = Word.WdLineStyle.wdLineStyleNone
        For i As Integer = 0 To Contents.GetUpperBound(0)
            For j As Integer = 0 To Contents.GetUpperBound(1)
                tbl.Cell(i + 1, j + 1).Range.Text = Contents(i, j)
            Next
        Next
        If AutoFit Then tbl.AutoFitBehavior(Word.WdAutoFitBehavior.wdAutoFitContent)
        Rng = tbl.Range

    End Sub
    Private Sub WriteText(ByVal Rng As Word.Range, ByVal Bold As Boolean, ByVal Text As String)
        ' The range is collapsed to its end, then setting Text makes it cover just the new text,
        ' so Bold applies only to that text and the caller's range (the same object) has moved
        ' past it.
        Rng.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
        Rng.Text = Text
        Rng.Font.Bold = Bold
    End Sub

    Private Sub InsertBookmark(ByVal Rng As Word.Range, ByVal Name As String)
        ' The bookmark is placed on the collapsed, empty range, marking a position rather than any
        ' text.
        Rng.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
        With Rng.Bookmarks
            .Add(Name, Rng)
            .ShowHidden = False
        End With
    End Sub

End Class
