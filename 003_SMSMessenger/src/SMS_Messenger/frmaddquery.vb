Namespace SMS_Messenger
Public Class frmaddquery
    ''' <summary>
    ''' Formubuild offers the system date for a Date/Time field (DateCode 1), the system day, month
    ''' or year for the others; its OK writes the expression into Txtread and the value into TextBox1.
    ''' </summary>
    Private Sub btndate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndate.Click
        DateCode = IIf(cmbfield.SelectedValue = "Date/Time", 1, 0)
        Formubuild.Show()
    End Sub

    ''' <summary>
    ''' Adds a field, operator, value row, the value written as the source compares it: text in
    ''' quotes, a date as #MM/dd/yyyy#, a number as it is.
    ''' </summary>
    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Dim value As String = TextBox1.Text
        If cmbfield.Text = "" Or cmboperator.Text = "" Or value = "" Or (cmbfield.SelectedValue = "Date/Time" And Not IsDate(value)) Then
            MsgBox("Select Field, Operator And Value !", MsgBoxStyle.Critical, "Validation Error")
            Exit Sub
        End If
        If cmbfield.SelectedValue = "Date/Time" Then
            value = "#" & Format(CDate(value), "MM\/dd\/yyyy") & "#"
        ElseIf cmbfield.SelectedValue = "Text" Then
            value = "'" & value.Replace("'", "''") & "'"
        End If
        DGV.Rows.Add("[" & cmbfield.Text & "]", cmboperator.Text, value)
        flagquery = "Add"
        TextBox1.Text = ""
        Txtread.Text = ""
    End Sub

    ''' <summary>
    ''' Joins the rows with "and" into TemplateCondition, the Condition filltemplate saves. That
    ''' column keeps ' as &lt;, so "a &lt; b" is written "b &gt; a". Before a row is added
    ''' TemplateCondition stays as it is, so an edited template keeps its stored condition.
    ''' </summary>
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        Dim terms As New List(Of String)
        For Each row As DataGridViewRow In DGV.Rows
            If row.Cells(1).Value.StartsWith("<") Then
                terms.Add(row.Cells(2).Value & " " & row.Cells(1).Value.Replace("<", ">") & " " & row.Cells(0).Value)
            Else
                terms.Add(row.Cells(0).Value & " " & row.Cells(1).Value & " " & row.Cells(2).Value)
            End If
        Next
        If flagquery = "Add" Then TemplateCondition = String.Join(" and ", terms)
        btnback.PerformClick()
    End Sub

    ''' <summary>Back to the wizard in pnp3; this step stays in pnp2 with its rows.</summary>
    Private Sub btnback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnback.Click
        Me.Hide()
        frmmain.pnp3.Visible = True
    End Sub
End Class
End Namespace
