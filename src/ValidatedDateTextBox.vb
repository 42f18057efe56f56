''' <summary>
''' Checks its trimmed text as a date when validated, rewrites valid input in short date form and
''' marks invalid input in red. Both setters store their flag and then call SetColors, so the
''' colours always reflect the latest state.
''' </summary>
Public Class ValidatedDateTextBox
    Inherits TextBox

    Private m_Highlighted As Boolean = False
    Private m_HasError As Boolean = False
    Private WriteOnly Property HasError() As Boolean
        Set(ByVal value As Boolean)
            m_HasError = value
            SetColors()
        End Set
    End Property

    Public WriteOnly Property Highlighted() As Boolean
        Set(ByVal value As Boolean)
            m_Highlighted = value
            SetColors()

        End Set
    End Property

    Private Sub ValidatedDateTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Validating
        ' Blank or whitespace-only text counts as valid and clears any earlier error.
        If Me.Text.Trim = "" Then
            HasError = False
            Return
        End If

        Dim parsedDate As New ParsedDate(Me.Text.Trim)
        ' The error is shown only by colour; e.Cancel is left as it is, so focus can still leave
        ' the box.
        Me.HasError = parsedDate.HasError

        If parsedDate.HasError = False Then
            ' Normalizes the text, so for example input that parses to a date is shown in the
            ' current culture's short date format.
            Me.Text = parsedDate.Datum.ToShortDateString
        End If
    End Sub

    Private Sub SetColors()
        ' An error takes precedence: white on red. Without an error, Highlighted gives red text,
        ' and otherwise the text is black.
        If m_HasError = True Then
            Me.BackColor = System.Drawing.Color.Red
            Me.ForeColor = System.Drawing.Color.White
        Else
            If m_Highlighted Then
                Me.BackColor = SystemColors.Window
                Me.ForeColor = System.Drawing.Color.Red
            Else
                Me.BackColor = SystemColors.Window
                Me.ForeColor = System.Drawing.Color.Black
            End If
        End If

    End Sub
End Class
