''' <summary>
''' Tree view listing a patient's findings dated yesterday, today and tomorrow under three root
''' nodes, limited to categories whose keyword has GHMAnzeige set. SetSource stores the keyword list
''' and patient, then calls ReadSource to build the nodes. Changed events from the findings list or
''' the keyword list rerun ReadSource. Selecting a finding node raises NavigateToBefund with that
''' node's PatientBefund, and group nodes raise nothing.
''' </summary>
Public Class GesternHeuteMorgenBefundControl
    Inherits TreeView

    Public Event NavigateToBefund(ByVal Befund As PatientBefund)

    Private WithEvents m_source As BefundTextEintragsListe
    Private WithEvents m_UStichworte As BefundStichwortListe

    Public Sub SetSource(ByVal UStichworte As BefundStichwortListe, ByVal Pat As Patient)
        m_UStichworte = UStichworte
        ' The old nodes may hold another patient's findings, so the tree is always rebuilt.
        m_TempText = ""
        If Pat Is Nothing Then
            m_source = Nothing
            m_Pat = Nothing
        Else
            m_source = Pat.Befunde
            m_Pat = Pat
        End If
        ReadSource()
    End Sub

    Private m_Pat As Patient

    ''' <summary>
    ''' Concatenated node texts from the last repaint, which ReadSource compares against.
    ''' </summary>
    Private m_TempText As String

    ''' <summary>
    ''' Builds all groups in a local list and touches Nodes only after the signature comparison;
    ''' with no patient the list stays empty.
    ''' </summary>
    Private Sub ReadSource()
        'Gestern/Heute/Morgen

        Dim TreeNodes As New List(Of TreeNode)

        If Not m_Pat Is Nothing Then
            ' Keys and categories are trimmed and lowercased so a category matches regardless of
            ' case and surrounding blanks.
            Dim GHMKategorien As New List(Of String)
            For Each ust As BefundStichwort In m_UStichworte
                If ust.GHMAnzeige Then
                    GHMKategorien.Add(ust.KurzWort.Trim.ToLower)
                End If
            Next

            Dim PATBefund As New List(Of PatientBefund)
            ' Compares only the date part, so an entry at 23:50 yesterday still lands in Gestern;
            ' each day makes its own full pass over the findings.
            Dim Datum As Date = Date.Today.AddDays(-1)
            For Each r As BefundTextEintrag In m_Pat.Befunde
                If r.Datum.Date = Datum Then
                    PATBefund.Add(New PatientBefund(m_Pat, r))
                End If
            Next
            ' The group node is added even with no matching child, so a patient always yields
            ' three roots.
            Dim Node As New TreeNode("Gestern")
            For Each r As PatientBefund In PATBefund
                If GHMKategorien.Contains(r.Befund.Kategorie.Trim.ToLower) Then
                    Node.Nodes.Add(New PatientBefundTreeNode(r, False))
                End If
            Next
            TreeNodes.Add(Node)

            Datum = Date.Today
            ' PATBefund is reused across the three days, so it must be cleared before each pass.
            PATBefund.Clear()
            For Each r As BefundTextEintrag In m_Pat.Befunde
                If r.Datum.Date = Datum Then
                    PATBefund.Add(New PatientBefund(m_Pat, r))
                End If
            Next
            Node = New TreeNode("Heute")
            For Each r As PatientBefund In PATBefund
                If GHMKategorien.Contains(r.Befund.Kategorie.Trim.ToLower) Then
                    Node.Nodes.Add(New PatientBefundTreeNode(r, False))
                End If
            Next
            TreeNodes.Add(Node)


            Datum = Date.Today.AddDays(1)
            PATBefund.Clear()
            For Each r As BefundTextEintrag In m_Pat.Befunde
                If r.Datum.Date = Datum Then
                    PATBefund.Add(New PatientBefund(m_Pat, r))
                End If
            Next
            Node = New TreeNode("Morgen")
            For Each r As PatientBefund In PATBefund
                If GHMKategorien.Contains(r.Befund.Kategorie.Trim.ToLower) Then
                    Node.Nodes.Add(New PatientBefundTreeNode(r, False))
                End If
            Next
            TreeNodes.Add(Node)
        End If

        ' Signature of all group and finding texts; on a Changed event the tree is only cleared
        ' and refilled when it differs, so repeated Changed events keep the current selection.
        Dim temptext As String = ""
        ' A Gestern root with one child labelled X and empty Heute and Morgen roots gives the
        ' signature GesternXHeuteMorgen.
        For Each t As TreeNode In TreeNodes
            temptext &= t.Text
            For Each r As TreeNode In t.Nodes
                temptext &= r.Text
            Next
        Next
        If m_TempText <> temptext Then
            m_TempText = temptext
            Nodes.Clear()
            Nodes.AddRange(TreeNodes.ToArray)
            ' The plus/minus glyphs are hidden, so the groups are expanded in code.
            ExpandAll()
        End If

    End Sub


    ''' <summary>
    ''' PropertyName is not inspected; any change triggers a full reread.
    ''' </summary>
    Private Sub m_source_Changed(ByVal PropertyName As String) Handles m_source.Changed
        ReadSource()
    End Sub

    Private Sub m_UStichworte_Changed() Handles m_UStichworte.Changed
        ReadSource()
    End Sub

    Public Sub New()
        MyBase.New()
        m_source = Nothing
        m_TempText = ""

        ' Without lines or plus/minus glyphs the tree reads as a flat grouped list.
        ShowLines = False
        ShowPlusMinus = False
        ShowRootLines = False
        HideSelection = True
    End Sub

    Private Sub GesternHeuteMorgenBefundControl_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterSelect
        ' DirectCast throws on group nodes, and a null SelectedNode makes t.PatBef throw; the
        ' empty Catch swallows both, so only finding nodes raise NavigateToBefund.
        Try
            Dim t As PatientBefundTreeNode = DirectCast(SelectedNode, PatientBefundTreeNode)
            RaiseEvent NavigateToBefund(t.PatBef)

        Catch ex As Exception

        End Try
    End Sub
End Class

''' <summary>
''' Tree node carrying one PatientBefund, labelled by the finding's CreateLabel and drawn in
''' WarningColor2.
''' </summary>
Public Class PatientBefundTreeNode
    Inherits TreeNode
    Private m_PatBef As PatientBefund = Nothing
    Public ReadOnly Property PatBef() As PatientBefund
        Get
            Return m_PatBef
        End Get
    End Property

    Private m_ShowDate As Boolean = False

    Public Sub New(ByVal PatBef As PatientBefund, ByVal ShowDate As Boolean)
        m_ShowDate = ShowDate
        m_PatBef = PatBef
        ' ReadSource passes False, because the day group already shows the date.
        Me.Text = m_PatBef.Befund.CreateLabel(m_ShowDate)
        Me.ForeColor = ColorLib.WarningColor2
    End Sub
End Class
