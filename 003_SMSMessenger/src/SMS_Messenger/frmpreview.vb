' Builds a preview grid of the outgoing SMS for each selected contact, and can push a selection
' back to the main form's mobile list. On load, spilturl parses the shared SelectedNumbers string
' into pairs, and a signature suffix is chosen. Each grid row then gets a recipient, the message
' with the suffix, and its length. Template text with <...> placeholders comes from
' cl.mergepreview; plain text repeats showmessage. btnsel_Click gathers the checked ids and
' resetgrid ticks the matching rows in grdmobilelist.
Namespace SMS_Messenger
Public Class frmpreview
    Dim cl As New DataExportHelper
    ''' <summary>
    ''' Filled by cl.mergepreview and read as rows of (number, merged text); row k-1 belongs to the
    ''' contact whose second field is k.
    ''' </summary>
    Dim merge1(,) As String
    Private Sub frmpreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim ds, dspre As New DataSet
        ' Any exception ends loading with its message, and the grid keeps only the rows added so
        ' far.
        Try
            ' Drops the trailing separator so Split yields no empty last record; "98~1!97~2!"
            ' becomes two records.
            SelectedNumbers = SelectedNumbers.TrimEnd("!"c)
            ContactGrid = spilturl(SelectedNumbers)
            Me.DGVPRE.Rows.Clear()

            ' The suffix is appended to every message and counted in its length. It is the demo
            ' text in evaluation mode. Otherwise it is the first MESSAGESETUP row's sender sign
            ' when chksign is "y", and empty if not.
            If evaluation = False Then
                ds = cl.DSecond("*", "MESSAGESETUP", "")
                If ds.Tables(0).Rows.Count <> 0 Then
                    If chksign = "y" Then
                        demosig = " -" & ds.Tables(0).Rows(0).Item("SENDERSIGN")
                    Else
                        demosig = ""
                    End If
                Else
                    demosig = ""
                End If
            Else
                demosig = " -Demo Message From SMS Messenger"
            End If
            If newhindimsg = "y" Then
                Me.DGVPRE.Columns(1).DefaultCellStyle.Font = New Font("Kruti Dev 010", 12, FontStyle.Regular)
            Else
                Me.DGVPRE.Columns(1).DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
            End If
            ' The merge path needs both angle brackets somewhere in the text. If ContactGrid is
            ' Nothing, or the source is neither Access nor Excel, the grid stays empty.
            If (usertemplate = True) And (InStr(showmessage, "<") <> 0 And InStr(showmessage, ">") <> 0) Then
                If ContactGrid IsNot Nothing Then

                    dspre = cl.DSecond("*", cl.gettablename(templateid_val), "TemplateID=" & templateid_val & "" & "")
                    If Not IsDBNull(dspre.Tables(0).Rows(0).Item("Condition")) Then

                        ' Kept in shared state, with each "<" turned into a quote.
                        TemplateCondition = dspre.Tables(0).Rows(0).Item("Condition").ToString.Replace("<", "'")
                    End If
                    If Not dspre Is Nothing Then
                        ' These shared values select the source that mergepreview reads; Excel
                        ' takes no password.
                        If dspre.Tables(0).Rows(0).Item("TemplateDS").ToString = "Ms Access" Then
                            datasource = "Access"
                            accesspwd = dspre.Tables(0).Rows(0).Item("OptionalPWD")
                            tablename = dspre.Tables(0).Rows(0).Item("AdditionalInfo")
                            colname = dspre.Tables(0).Rows(0).Item("MobileField")

                            merge1 = cl.mergepreview(True, showmessage)
                        ElseIf dspre.Tables(0).Rows(0).Item("TemplateDS") = "Ms Excel" Then
                            datasource = "Excel"
                            tablename = dspre.Tables(0).Rows(0).Item("AdditionalInfo")
                            colname = dspre.Tables(0).Rows(0).Item("MobileField")

                            merge1 = cl.mergepreview(True, showmessage)
                        End If
                    End If
                    If merge1 IsNot Nothing Then
                        For i = 0 To UBound(ContactGrid)
                            Me.DGVPRE.Rows.Add()
                            ' ContactGrid(i, 1) is a 1-based position into merge1, so the pair
                            ' "98~3" shows merged row 2. Column 2 holds the length: "Hi" plus "
                            ' -ABC" gives 7.
                            Me.DGVPRE.Rows(i).Cells(0).Value = merge1(ContactGrid(i, 1) - 1, 0)
                            Me.DGVPRE.Rows(i).Cells(1).Value = merge1(ContactGrid(i, 1) - 1, 1) & demosig
                            Me.DGVPRE.Rows(i).Cells(2).Value = Len(merge1(ContactGrid(i, 1) - 1, 1) & demosig)
                        Next
                    End If
                End If

            Else
                ' Rows are added in order after Rows.Clear, so Rows(i) is the row just added. If
                ' ContactGrid is Nothing, UBound throws and the catch shows its message.
                For i = 0 To UBound(ContactGrid)
                    Me.DGVPRE.Rows.Add()
                    Me.DGVPRE.Rows(i).Cells(0).Value = ContactGrid(i, 0)
                    Me.DGVPRE.Rows(i).Cells(1).Value = showmessage & demosig
                    Me.DGVPRE.Rows(i).Cells(2).Value = Len(showmessage & demosig)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click

        Me.Close()
    End Sub
    ''' <summary>
    ''' Marks every row's first cell "True", then closes the form; errors are ignored.
    ''' </summary>
    Private Sub btnall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim i As Integer
            For i = 0 To Me.DGVPRE.RowCount - 1

                Me.DGVPRE.Rows(i).Cells(0).Value = "True"
            Next
            Me.Close()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Makes two passes: the first counts checked rows to size uids exactly, and the second copies
    ''' each checked row's cell 4. An empty grid does nothing, and no checked rows gives a notice.
    ''' </summary>
    Private Sub btnsel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim i As Integer
            Dim cnt, j As Integer
            If Me.DGVPRE.RowCount > 0 Then
                For i = 0 To Me.DGVPRE.RowCount - 1

                    If Me.DGVPRE.Rows(i).Cells(0).Value = "True" Then
                        cnt = cnt + 1
                    End If
                Next
                If cnt = 0 Then
                    MsgBox("No Record Selected !", MsgBoxStyle.Information)
                    Exit Sub
                End If
                Dim uids(cnt - 1) As String
                For i = 0 To Me.DGVPRE.RowCount - 1
                    If Me.DGVPRE.Rows(i).Cells(0).Value = "True" Then
                        uids(j) = Me.DGVPRE.Rows(i).Cells(4).Value
                        j = j + 1
                    End If
                Next
                resetgrid(uids)
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Splits records on "!" and fields on "~" into an (n, 2) array. A record with more than two
    ''' fields overflows it, and any error returns Nothing. A one-field record leaves column 1
    ''' Nothing.
    ''' </summary>
    Function spilturl(ByVal arr As String)
        Dim arr1() As String
        Dim arrs() As String
        Dim arcnt1, arcnt2 As Integer
        Dim big(,) As String
        Dim val As Integer

        Try
            arr1 = arr.Split("!"c)
            val = arr1.GetUpperBound(0)
            ReDim big(val, 1)
            For arcnt1 = 0 To arr1.GetUpperBound(0)
                arrs = arr1(arcnt1).Split("~"c)
                For arcnt2 = 0 To arrs.GetUpperBound(0)
                    big(arcnt1, arcnt2) = arrs(arcnt2)


                Next

            Next
            Return big

        Catch ex As Exception

        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Looks two levels under frmmain.pnp for the DataGridView named grdmobilelist; errors are
    ''' swallowed.
    ''' </summary>
    Private Sub resetgrid(ByRef arr() As String)
        Dim i As Integer
        Dim j As Integer
        Try

            For Each ctl1 As Control In frmmain.pnp.Controls
                For Each ctl2 As Control In ctl1.Controls
                    If ctl2.Name = "grdmobilelist" Then
                        If ctl2.GetType Is GetType(DataGridView) Then
                            Dim grv As DataGridView
                            grv = CType(ctl2, DataGridView)
                            For i = 0 To grv.RowCount - 1
                                For j = 0 To UBound(arr)
                                    ' A row becomes "True" and stops checking once its cell 5
                                    ' matches any id; otherwise each mismatch leaves it "False".
                                    If Not grv.Rows(i).Cells(5).Value = arr(j) Then
                                        grv.Rows(i).Cells(0).Value = "False"
                                    Else
                                        grv.Rows(i).Cells(0).Value = "True"
                                        Exit For
                                    End If
                                Next
                            Next
                        End If
                    End If
                Next

            Next
        Catch

        End Try


    End Sub
End Class
End Namespace
