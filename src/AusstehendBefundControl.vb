''' <summary>
''' Shows, as a flat tree, what is still outstanding in one patient's findings. Required examination
''' keywords that have no finding with text yet appear first, in warning colour. Finding entries
''' that have a category but empty text follow. SetSource binds the patient's findings list and the
''' keyword list, and both lists' Changed events lead back into ReadSource, which builds the nodes
''' and replaces the tree only when their joined texts change. Selecting a finding node raises
''' NavigateToBefund with that finding.
''' </summary>
Public Class AusstehendBefundControl
    Inherits TreeView

    ''' <summary>
    ''' Both lists are declared WithEvents, so assigning them in SetSource moves the Changed
    ''' handlers over to the new lists.
    ''' </summary>
    Private WithEvents m_Befunde As BefundTextEintragsListe

    Private WithEvents m_Stichworte As BefundStichwortListe
    Private m_Pat As Patient
    Private m_TempText As String

    Public Event NavigateToBefund(ByVal Befund As PatientBefund)

    Public Sub SetSource(ByVal Pat As Patient, ByVal Stichworte As BefundStichwortListe)
        ' Passing the same patient again does nothing, even when a different keyword list is
        ' given.
        If Not m_Pat Is Pat Then
            m_Pat = Pat
            ' The old nodes hold the previous patient's findings, so the tree is always rebuilt.
            m_TempText = ""
            If m_Pat Is Nothing Then
                m_Befunde = Nothing
                m_Stichworte = Nothing
            Else
                m_Befunde = m_Pat.Befunde
                m_Stichworte = Stichworte
            End If
            ReadSource()
        End If

    End Sub

    Private Sub ReadSource()
        Dim pflichtuntersuchungen As List(Of BefundStichwort) = New List(Of BefundStichwort)
        Dim pflichtuntersuchungenwort As List(Of String) = New List(Of String)

        Dim offeneBefunde As List(Of BefundTextEintrag) = New List(Of BefundTextEintrag)

        Dim temptext As String

        Dim tree_add As List(Of TreeNode) = New List(Of TreeNode)


        If Not m_Stichworte Is Nothing Then
            Dim pflichtfound As Boolean = False
            ' Matching ignores case and trims the text: with required keyword "EKG", an entry of
            ' category "ekg" whose text is only spaces does not count, so EKG is listed as
            ' missing.
            For Each ws As BefundStichwort In m_Stichworte
                If ws.IstPflichtUntersuchung Then
                    pflichtfound = False
                    For Each bf As BefundTextEintrag In m_Befunde
                        If bf.Kategorie.ToLower = ws.KurzWort.ToLower Then
                            If bf.Text.Trim <> "" Then
                                pflichtfound = True
                                Exit For
                            End If
                        End If
                    Next
                    If pflichtfound = False Then
                        pflichtuntersuchungen.Add(ws)
                        pflichtuntersuchungenwort.Add(ws.KurzWort.ToLower)
                    End If
                End If

            Next

            For Each be As BefundTextEintrag In m_Befunde
                If Not be.IsEmpty Then
                    ' Entries are taken only when they are not empty, have a category and have
                    ' blank text.
                    If be.Kategorie <> "" AndAlso be.Text.Trim = "" Then
                        ' An entry whose category is already listed as a missing required
                        ' examination is left out, so the same examination does not appear twice.
                        If Not pflichtuntersuchungenwort.Contains(be.Kategorie.ToLower) Then offeneBefunde.Add(be)
                    End If
                End If
            Next

            For Each ws As BefundStichwort In pflichtuntersuchungen
                Dim tn As TreeNode = New TreeNode(ws.KurzWort)
                tn.ForeColor = ColorLib.WarningColor1
                tree_add.Add(tn)
            Next

            For Each bf As BefundTextEintrag In offeneBefunde
                ' Each open entry is wrapped together with the patient, so selecting it can
                ' navigate to that finding.
                tree_add.Add(New PatientBefundTreeNode(New PatientBefund(m_Pat, bf), True))
            Next

        End If

        ' The joined node texts serve as a change signature for the same patient; the tree is
        ' rebuilt only when they differ, keeping selection and expansion otherwise.
        temptext = ""
        For Each n As TreeNode In tree_add
            temptext = temptext & n.Text
        Next

        If m_TempText <> temptext Then
            m_TempText = temptext
            Nodes.Clear()
            Nodes.AddRange(tree_add.ToArray)
            ExpandAll()
        End If


    End Sub

    Private Sub m_Befunde_Changed(ByVal PropertyName As String) Handles m_Befunde.Changed
        ReadSource()
    End Sub

    Private Sub m_Stichworte_Changed() Handles m_Stichworte.Changed
        ReadSource()
    End Sub


    Public Sub New()
        m_Befunde = Nothing
        m_TempText = ""
        ' Lines, plus/minus boxes and root lines are hidden so the nodes read as a plain list.
        Me.ShowLines = False
        Me.ShowPlusMinus = False
        Me.ShowRootLines = False
        Me.HideSelection = True
    End Sub

    Private Sub AusstehendBefundControl_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterSelect
        Try

            ' Only PatientBefundTreeNode entries raise NavigateToBefund; selecting a plain
            ' required-keyword node fails this cast, the exception is caught and nothing is
            ' raised.
            Dim bef As PatientBefundTreeNode = CType(SelectedNode, PatientBefundTreeNode)
            RaiseEvent NavigateToBefund(bef.PatBef)
        Catch ex As Exception

        End Try
    End Sub

End Class
