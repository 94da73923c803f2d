' Builds a placeholder token for today's date, day, month or year, optionally shifted by a whole
' number of units, and writes it into the frmaddquery controls inside frmmain.pnp2. The user picks
' a field in CmbField, an operator in CmbOp and a digit-only count in ValText. The OK handler then
' computes the shifted value into FormulaResult, settoken rebuilds the token text from those same
' three controls, and setvaluetext copies FormulaResult across. ResultText_Click and
' ValText_LostFocus repeat the same branching only to refresh the ResultText preview. The field,
' operator and offset logic is written out separately in all four places, so a change to one token
' or calculation has to be repeated in each.
Namespace SMS_Messenger
Public Class Formubuild
    ''' <summary>
    ''' resultdate holds the computed date. resultnumber holds the day, month or year number for the
    ''' other fields.
    ''' </summary>
    Dim resultdate As DateTime
    ''' <summary>
    ''' Every handler assigns these before reading them. Neither carries a value from one event to
    ''' the next that any handler relies on.
    ''' </summary>
    Dim resultnumber As Integer
    ''' <summary>
    ''' Writes to queryform reach only this instance, created with the dialog. The query form shown
    ''' inside frmmain.pnp2 is updated only by settoken and setvaluetext.
    ''' </summary>
    Private queryform As New frmaddquery

    ''' <summary>
    ''' Sets up the operator and field lists before the dialog is shown. Only these list contents
    ''' decide which field names the user can pick, and so which branches of the other handlers can
    ''' run.
    ''' </summary>
    Private Sub Formubuild_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A single Try covers both steps. If the list has fewer items than the removals need, the
        ' exception is discarded, the list is left partly trimmed and the dialog opens as usual.
        Try
            ' Index 2 is the third operator entry. Every handler treats any operator other than
            ' "+" or "-" as no offset, which produces the bare token.
            CmbOp.SelectedIndex = 2
            If DateCode = 1 Then
                ' RemoveAt(1) three times removes what were items 1, 2 and 3, because each removal
                ' shifts later items down. For example, [A, B, C, D, E] becomes [A, C, D, E], then
                ' [A, D, E], then [A, E].
                CmbField.Items.RemoveAt(1)
                CmbField.Items.RemoveAt(1)
                CmbField.Items.RemoveAt(1)
            Else
                ' Only the first item is dropped in this case, so every other field stays
                ' selectable.
                CmbField.Items.RemoveAt(0)

            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Dispose closes the dialog without calling settoken or setvaluetext, so the query form keeps its
    ''' earlier values.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Computes the chosen value, writes the token and value into the query form through settoken
    ''' and setvaluetext, then closes. Every field branch sets FormulaResult, which setvaluetext reads.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' With no item selected, SelectedItem is Nothing, and VB's late-bound string comparison
        ' treats Nothing as equal to an empty string. This test therefore also catches the case
        ' where no field is chosen.
        If CmbField.SelectedItem = "" Then
            MessageBox.Show("Please Select Valid Field", "SMS Messanger", MessageBoxButtons.OK)
            Exit Sub

        End If
        ' Field names are matched as exact strings. An item matching none of the four sets nothing
        ' in this handler, so FormulaResult keeps its earlier value, while settoken still writes a
        ' SysYear token.
        If CmbField.SelectedItem = "System Date" Then
            ' With "+" or "-" and an empty ValText, the result is plain today and queryform is not
            ' written. settoken still produces the bare token without an offset.
            If CmbOp.SelectedItem = "+" Then
                If ValText.Text = "" Then
                    resultdate = Date.Today
                    ' CStr of a midnight Date shows only the date. FormulaResult keeps the Date, so
                    ' setvaluetext writes it in the same form as ResultText and the "None" branch.
                    ResultText.Text = resultdate
                    FormulaResult = resultdate

                Else
                    ' ValText.Text is converted to Double implicitly. The KeyPress filter keeps it
                    ' to digits, and the sign comes from CmbOp. An offset that moves the date
                    ' outside DateTime's range makes AddDays throw, and the exception leaves this
                    ' handler before settoken runs.
                    resultdate = Date.Today.AddDays(ValText.Text)
                    ResultText.Text = resultdate
                    queryform.Txtread.Text = "<<SysDate>>" & "+" & ValText.Text
                    queryform.TextBox1.Text = resultdate
                    FormulaResult = resultdate

                End If

            ElseIf CmbOp.SelectedItem = "-" Then

                If ValText.Text = "" Then
                    resultdate = Date.Today
                    ResultText.Text = resultdate
                    FormulaResult = resultdate
                Else
                    ' Unary minus first converts the digit string to a number and then negates it,
                    ' so "3" becomes -3 days.
                    resultdate = Date.Today.AddDays(-ValText.Text)
                    ResultText.Text = resultdate
                    queryform.Txtread.Text = "<<SysDate>>" & "-" & ValText.Text
                    queryform.TextBox1.Text = resultdate
                    FormulaResult = resultdate
                End If

            Else
                ' Any operator other than "+" or "-" ignores ValText entirely, even if it holds
                ' digits.
                resultdate = DateTime.Today()
                ResultText.Text = resultdate
                queryform.Txtread.Text = "<<SysDate>>"
                queryform.TextBox1.Text = resultdate
                FormulaResult = resultdate
            End If
        ElseIf CmbField.SelectedItem = "System Day" Then
            If CmbOp.SelectedItem = "+" Then
                ' In this empty-offset case only FormulaResult receives today's day number.
                ' ResultText keeps whatever preview it showed before.
                If ValText.Text = "" Then
                    resultdate = Date.Today.Date
                    resultnumber = resultdate.Day
                    FormulaResult = resultnumber
                Else
                    resultdate = Date.Today.Date()
                    ' The day number is read from the shifted date, so it wraps across month ends.
                    ' Day 30 plus 5 in a 31-day month gives 4, and day 3 minus 5 after a 30-day
                    ' month gives 28.
                    resultdate = resultdate.AddDays(ValText.Text)
                    resultnumber = resultdate.Day
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysDay>>" & "+" & ValText.Text
                    queryform.TextBox1.Text = resultnumber
                    FormulaResult = resultnumber
                End If

            ElseIf CmbOp.SelectedItem = "-" Then

                If ValText.Text = "" Then
                    resultdate = Date.Today.Date
                    resultnumber = resultdate.Day
                    FormulaResult = resultnumber
                Else
                    resultdate = Date.Today.Date()
                    resultdate = resultdate.AddDays(-ValText.Text)
                    resultnumber = resultdate.Day
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysDay>>" & "-" & ValText.Text
                    queryform.TextBox1.Text = resultnumber
                    FormulaResult = resultnumber
                End If

            Else
                resultdate = Date.Today.Date()
                resultnumber = resultdate.Day
                ResultText.Text = resultnumber
                queryform.Txtread.Text = "<<SysDay>>"
                queryform.TextBox1.Text = resultnumber
                FormulaResult = resultnumber
            End If

        ElseIf CmbField.SelectedItem = "System Month" Then
            If CmbOp.SelectedItem = "+" Then
                If ValText.Text = "" Then
                    ' Without an offset, resultdate is not touched here and only the month number
                    ' is taken from today.
                    resultnumber = Date.Today.Month
                    ResultText.Text = resultnumber
                    FormulaResult = resultnumber
                Else
                    resultdate = Date.Today()
                    ' AddMonths takes an Integer, so the digit string is converted to Integer. A
                    ' string beyond Integer's range, or a shift AddMonths rejects, throws before
                    ' settoken runs. Month 11 plus 3 gives month 2 of the following year.
                    resultdate = resultdate.AddMonths(ValText.Text)
                    resultnumber = resultdate.Month
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysMonth>>" & "+" & ValText.Text
                    queryform.TextBox1.Text = resultnumber
                    FormulaResult = resultnumber
                End If

            ElseIf CmbOp.SelectedItem = "-" Then

                If ValText.Text = "" Then
                    resultnumber = Date.Today.Month
                    ResultText.Text = resultnumber
                    FormulaResult = resultnumber
                Else
                    resultdate = Date.Today()
                    ' Month 2 minus 3 gives 11, taken from the shifted date, so the year rollover
                    ' is handled by AddMonths.
                    resultdate = resultdate.AddMonths(-ValText.Text)
                    resultnumber = resultdate.Month
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysMonth>>" & "-" & ValText.Text
                    queryform.TextBox1.Text = resultnumber
                    FormulaResult = resultnumber
                End If

            Else
                resultnumber = Date.Today.Month
                ResultText.Text = resultnumber
                queryform.Txtread.Text = "<<SysMonth>>"
                queryform.TextBox1.Text = resultnumber
                FormulaResult = resultnumber
            End If
        ElseIf CmbField.SelectedItem = "System Year" Then
            If CmbOp.SelectedItem = "+" Then
                If ValText.Text = "" Then
                    resultnumber = Date.Today.Year
                    ResultText.Text = resultnumber
                    FormulaResult = resultnumber
                Else
                    resultdate = Date.Today()
                    ' AddYears throws if the shifted year falls outside 1 to 9999. Otherwise
                    ' resultnumber is today's year plus the count, for example plus 5 years gives
                    ' a year number five higher.
                    resultdate = resultdate.AddYears(ValText.Text)
                    resultnumber = resultdate.Year
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysYear>>" & "+" & ValText.Text
                    queryform.TextBox1.Text = resultnumber
                    FormulaResult = resultnumber
                End If
            ElseIf CmbOp.SelectedItem = "-" Then
                If ValText.Text = "" Then
                    resultnumber = Date.Today.Year
                    ResultText.Text = resultnumber
                    FormulaResult = resultnumber
                Else
                    resultdate = Date.Today()
                    resultdate = resultdate.AddYears(-ValText.Text)
                    resultnumber = resultdate.Year
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysYear>>" & "-" & ValText.Text
                    queryform.TextBox1.Text = resultnumber
                    FormulaResult = resultnumber
                End If
            Else
                resultnumber = Date.Today.Year
                ResultText.Text = resultnumber
                queryform.Txtread.Text = "<<SysYear>>"
                queryform.TextBox1.Text = resultnumber
                FormulaResult = resultnumber
            End If


        End If
        ' Both calls run before Close because settoken reads this dialog's CmbField, CmbOp and
        ' ValText to rebuild the token.
        settoken()
        ' setvaluetext reads FormulaResult, so it has to follow the branch above. Both helpers
        ' discard their own exceptions, so failing to find the target controls does not stop
        ' Close.
        setvaluetext()

        Me.Close()

    End Sub
    ''' <summary>
    ''' Finds every control named "frmaddquery" in frmmain.pnp2 and rewrites its Txtread from
    ''' scratch with the placeholder token, e.g. "&lt;&lt;SysDate&gt;&gt;+5". This token is composed
    ''' separately from the one set on queryform, so changing a token means changing it in both places.
    ''' </summary>
    Private Sub settoken()
        ' Any exception, such as a missing pnp2 or a failed cast, ends the update silently and
        ' leaves the rest of the targets untouched.
        Try
            ' Only direct children of pnp2, and the direct children of each matching control, are
            ' searched. A frmaddquery nested deeper, or a Txtread inside a container, is not
            ' reached.
            For Each ctrl As Control In frmmain.pnp2.Controls
                If ctrl.Name = "frmaddquery" Then
                    For Each ctr As Control In ctrl.Controls
                        If ctr.Name = "Txtread" Then
                            ' Is compares exact types, so a control of a class derived from
                            ' TextBox is skipped even when its name matches.
                            If ctr.GetType Is GetType(System.Windows.Forms.TextBox) Then
                                Dim txt As TextBox = CType(ctr, System.Windows.Forms.TextBox)
                                ' Clearing first means each branch below replaces the whole text
                                ' rather than appending to it.
                                txt.Text = ""
                                If CmbField.SelectedItem = "System Date" Then
                                    If CmbOp.SelectedItem = "+" Then
                                        If ValText.Text = "" Then
                                            txt.Text = "<<SysDate>>"
                                        Else
                                            txt.Text = "<<SysDate>>" & "+" & ValText.Text
                                        End If
                                    ElseIf CmbOp.SelectedItem = "-" Then
                                        If ValText.Text = "" Then
                                            txt.Text = "<<SysDate>>"
                                        Else
                                            txt.Text = "<<SysDate>>" & "-" & ValText.Text
                                        End If
                                    Else
                                        txt.Text = "<<SysDate>>"

                                    End If
                                ElseIf CmbField.SelectedItem = "System Day" Then

                                    ' For Day, Month and Year, "-" is tested before "+", the
                                    ' reverse of the Date case. The result is the same because the
                                    ' two tests exclude each other.
                                    If CmbOp.SelectedItem = "-" Then
                                        If ValText.Text = "" Then
                                            txt.Text = "<<SysDay>>"
                                        Else
                                            txt.Text = "<<SysDay>>" & "-" & ValText.Text
                                        End If
                                    ElseIf CmbOp.SelectedItem = "+" Then
                                        If ValText.Text = "" Then
                                            txt.Text = "<<SysDay>>"
                                        Else
                                            txt.Text = "<<SysDay>>" & "+" & ValText.Text
                                        End If
                                    Else
                                        txt.Text = "<<SysDay>>"

                                    End If

                                ElseIf CmbField.SelectedItem = "System Month" Then

                                    If CmbOp.SelectedItem = "-" Then
                                        If ValText.Text = "" Then
                                            txt.Text = "<<SysMonth>>"
                                        Else
                                            txt.Text = "<<SysMonth>>" & "-" & ValText.Text
                                        End If
                                    ElseIf CmbOp.SelectedItem = "+" Then
                                        If ValText.Text = "" Then
                                            txt.Text = "<<SysMonth>>"
                                        Else
                                            txt.Text = "<<SysMonth>>" & "+" & ValText.Text
                                        End If
                                    Else
                                        txt.Text = "<<SysMonth>>"

                                    End If
                                Else
                                    ' This Else covers "System Year" and also any other field
                                    ' text, whereas the OK handler names "System Year" explicitly.
                                    If CmbOp.SelectedItem = "-" Then
                                        If ValText.Text = "" Then
                                            txt.Text = "<<SysYear>>"
                                        Else
                                            txt.Text = "<<SysYear>>" & "-" & ValText.Text
                                        End If
                                    ElseIf CmbOp.SelectedItem = "+" Then
                                        If ValText.Text = "" Then
                                            txt.Text = "<<SysYear>>"
                                        Else
                                            txt.Text = "<<SysYear>>" & "+" & ValText.Text
                                        End If
                                    Else
                                        txt.Text = "<<SysYear>>"
                                    End If
                                End If

                                ' Exit For leaves only the inner loop after the first matching
                                ' Txtread. The outer loop continues, so every control named
                                ' frmaddquery directly in pnp2 gets the token.
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Allows digits and backspace only. Assigning an empty string to the Char sets it to the null
    ''' character, which replaces the key that was typed. Because of this filter, ValText never
    ''' carries a sign or decimal point, and the direction comes only from CmbOp.
    ''' </summary>
    Private Sub ValText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ValText.KeyPress
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = vbBack Then
            e.KeyChar = ""
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the preview when ResultText is clicked. It leaves FormulaResult untouched, and OK
    ''' recomputes everything, so this has no effect on what is passed back.
    ''' </summary>
    Private Sub ResultText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultText.Click

        ' The same no-selection test as OK. It shows the message on every click while no field is
        ' chosen.
        If CmbField.SelectedItem = "" Then
            MessageBox.Show("Please Select Valid Field", "SMS Messanger", MessageBoxButtons.OK)
            Exit Sub

        End If
        If CmbField.SelectedItem = "System Date" Then
            If CmbOp.SelectedItem = "+" Then
                If ValText.Text = "" Then
                    resultdate = Date.Today
                    ResultText.Text = resultdate

                Else
                    ' The same conversions as OK apply here, so an offset AddDays cannot handle
                    ' throws from a plain click on the preview box.
                    resultdate = Date.Today.AddDays(ValText.Text)
                    ResultText.Text = resultdate
                    ' This handler writes the token only to the dialog's own queryform, and writes
                    ' nothing there when ValText is empty.
                    queryform.Txtread.Text = "<<SysDate>>" & "+" & ValText.Text

                End If

            ElseIf CmbOp.SelectedItem = "-" Then

                If ValText.Text = "" Then
                    resultdate = Date.Today
                    ResultText.Text = resultdate
                Else
                    resultdate = Date.Today.AddDays(-ValText.Text)
                    ResultText.Text = resultdate
                    queryform.Txtread.Text = "<<SysDate>>" & "-" & ValText.Text
                End If

            Else
                resultdate = DateTime.Today()
                ResultText.Text = resultdate
                queryform.Txtread.Text = "<<SysDate>>"
            End If
        ElseIf CmbField.SelectedItem = "System Day" Then
            If CmbOp.SelectedItem = "+" Then
                If ValText.Text = "" Then
                    resultdate = Date.Today.Date
                    resultnumber = resultdate.Day
                    ResultText.Text = resultnumber
                Else
                    resultdate = Date.Today.Date()
                    ' Day wrapping works as in OK: the preview shows the day of the shifted date,
                    ' not today's day plus the count.
                    resultdate = resultdate.AddDays(ValText.Text)
                    resultnumber = resultdate.Day
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysDay>>" & "+" & ValText.Text
                End If

            ElseIf CmbOp.SelectedItem = "-" Then

                If ValText.Text = "" Then
                    resultdate = Date.Today.Date
                    resultnumber = resultdate.Day
                    ResultText.Text = resultnumber
                Else
                    resultdate = Date.Today.Date()
                    resultdate = resultdate.AddDays(-ValText.Text)
                    resultnumber = resultdate.Day
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysDay>>" & "-" & ValText.Text
                End If

            Else
                resultdate = Date.Today.Date()
                resultnumber = resultdate.Day
                ResultText.Text = resultnumber
                queryform.Txtread.Text = "<<SysDay>>"
            End If

        ElseIf CmbField.SelectedItem = "System Month" Then
            If CmbOp.SelectedItem = "+" Then
                If ValText.Text = "" Then
                    resultnumber = Date.Today.Month
                    ResultText.Text = resultnumber
                Else
                    resultdate = Date.Today()
                    resultdate = resultdate.AddMonths(ValText.Text)
                    resultnumber = resultdate.Month
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysMonth>>" & "+" & ValText.Text
                End If

            ElseIf CmbOp.SelectedItem = "-" Then

                If ValText.Text = "" Then
                    resultnumber = Date.Today.Month
                    ResultText.Text = resultnumber
                Else
                    resultdate = Date.Today()
                    resultdate = resultdate.AddMonths(-ValText.Text)
                    resultnumber = resultdate.Month
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysMonth>>" & "-" & ValText.Text
                End If

            Else
                resultnumber = Date.Today.Month
                ResultText.Text = resultnumber
                queryform.Txtread.Text = "<<SysMonth>>"
            End If
        ElseIf CmbField.SelectedItem = "System Year" Then
            If CmbOp.SelectedItem = "+" Then
                If ValText.Text = "" Then
                    resultnumber = Date.Today.Year
                    ResultText.Text = resultnumber
                Else
                    resultdate = Date.Today()
                    resultdate = resultdate.AddYears(ValText.Text)
                    resultnumber = resultdate.Year
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysYear>>" & "+" & ValText.Text
                End If
            ElseIf CmbOp.SelectedItem = "-" Then
                If ValText.Text = "" Then
                    resultnumber = Date.Today.Year
                    ResultText.Text = resultnumber
                Else
                    resultdate = Date.Today()
                    resultdate = resultdate.AddYears(-ValText.Text)
                    resultnumber = resultdate.Year
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysYear>>" & "-" & ValText.Text
                End If
            Else
                resultnumber = Date.Today.Year
                ResultText.Text = resultnumber
                queryform.Txtread.Text = "<<SysYear>>"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Uses the same digit-and-backspace filter as ValText. OK overwrites ResultText with its own
    ''' computed value, so digits typed here never reach FormulaResult.
    ''' </summary>
    Private Sub ResultText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ResultText.KeyPress
        If Not IsNumeric(e.KeyChar) And Not e.KeyChar = vbBack Then
            e.KeyChar = ""
            Exit Sub
        End If
    End Sub

    Private Sub ResultText_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultText.LostFocus

    End Sub

    Private Sub CmbField_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbField.LostFocus

    End Sub

    ''' <summary>
    ''' Refreshes the preview each time focus leaves ValText, e.g. on tabbing away or clicking OK.
    ''' It uses the same branches as the OK handler but does not set FormulaResult.
    ''' </summary>
    Private Sub ValText_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValText.LostFocus
        ' Runs each time ValText loses focus. With no field chosen, the message box appears even
        ' when the user only tabs through the box.
        If CmbField.SelectedItem = "" Then
            MessageBox.Show("Please Select Valid Field", "SMS Messanger", MessageBoxButtons.OK)
            Exit Sub

        End If
        If CmbField.SelectedItem = "System Date" Then
            If CmbOp.SelectedItem = "+" Then
                ' Unlike the OK and click handlers, an empty ValText here also writes the bare
                ' token to queryform.
                If ValText.Text = "" Then
                    resultdate = DateTime.Today()
                    ResultText.Text = resultdate
                    queryform.Txtread.Text = "<<SysDate>>"
                Else
                    resultdate = Date.Today.AddDays(ValText.Text)
                    ResultText.Text = resultdate
                    queryform.Txtread.Text = "<<SysDate>>" & "+" & ValText.Text
                End If

            ElseIf CmbOp.SelectedItem = "-" Then

                If ValText.Text = "" Then
                    resultdate = DateTime.Today()
                    ResultText.Text = resultdate
                    queryform.Txtread.Text = "<<SysDate>>"
                Else
                    resultdate = Date.Today.AddDays(-ValText.Text)
                    ResultText.Text = resultdate
                    queryform.Txtread.Text = "<<SysDate>>" & "-" & ValText.Text
                End If

            Else
                resultdate = DateTime.Today()
                ResultText.Text = resultdate
                queryform.Txtread.Text = "<<SysDate>>"
            End If
        ElseIf CmbField.SelectedItem = "System Day" Then
            If CmbOp.SelectedItem = "+" Then
                If ValText.Text = "" Then
                    resultdate = Date.Today.Date()
                    resultnumber = resultdate.Day
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysDay>>"
                Else
                    resultdate = Date.Today.Date()
                    ' Conversion and range rules are the same as in OK. A count too large for
                    ' AddDays throws here as soon as focus leaves ValText.
                    resultdate = resultdate.AddDays(ValText.Text)
                    resultnumber = resultdate.Day
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysDay>>" & "+" & ValText.Text
                End If

            ElseIf CmbOp.SelectedItem = "-" Then

                If ValText.Text = "" Then
                    resultdate = Date.Today.Date()
                    resultnumber = resultdate.Day
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysDay>>"
                Else
                    resultdate = Date.Today.Date()
                    resultdate = resultdate.AddDays(-ValText.Text)
                    resultnumber = resultdate.Day
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysDay>>" & "-" & ValText.Text
                End If

            Else
                resultdate = Date.Today.Date()
                resultnumber = resultdate.Day
                ResultText.Text = resultnumber
                queryform.Txtread.Text = "<<SysDay>>"
            End If

        ElseIf CmbField.SelectedItem = "System Month" Then
            If CmbOp.SelectedItem = "+" Then
                If ValText.Text = "" Then
                    resultnumber = Date.Today.Month
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysMonth>>"
                Else
                    resultdate = Date.Today()
                    ' A count that does not convert to Integer, or that AddMonths rejects, throws
                    ' on leaving the box, before OK is pressed.
                    resultdate = resultdate.AddMonths(ValText.Text)
                    resultnumber = resultdate.Month
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysMonth>>" & "+" & ValText.Text
                End If
            ElseIf CmbOp.SelectedItem = "-" Then
                If ValText.Text = "" Then
                    resultnumber = Date.Today.Month
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysMonth>>"
                Else
                    resultdate = Date.Today()
                    ' Month 1 minus 2 gives 11, because the month is read from the shifted date.
                    resultdate = resultdate.AddMonths(-ValText.Text)
                    resultnumber = resultdate.Month
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysMonth>>" & "-" & ValText.Text
                End If
            Else
                resultnumber = Date.Today.Month
                ResultText.Text = resultnumber
                queryform.Txtread.Text = "<<SysMonth>>"
            End If
        ElseIf CmbField.SelectedItem = "System Year" Then
            If CmbOp.SelectedItem = "+" Then
                If ValText.Text = "" Then
                    resultnumber = Date.Today.Year
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysYear>>"
                Else
                    resultdate = Date.Today()
                    resultdate = resultdate.AddYears(ValText.Text)
                    resultnumber = resultdate.Year
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysYear>>" & "+" & ValText.Text
                End If


            ElseIf CmbOp.SelectedItem = "-" Then
                If ValText.Text = "" Then
                    resultnumber = Date.Today.Year
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysYear>>"
                Else
                    resultdate = Date.Today()
                    ' Year minus the count, for example minus 3 gives a year number three lower.
                    ' AddYears throws if the result falls before year 1.
                    resultdate = resultdate.AddYears(-ValText.Text)
                    resultnumber = resultdate.Year
                    ResultText.Text = resultnumber
                    queryform.Txtread.Text = "<<SysYear>>" & "-" & ValText.Text
                End If
            Else
                resultnumber = Date.Today.Year
                ResultText.Text = resultnumber
                queryform.Txtread.Text = "<<SysYear>>"
            End If

        End If
    End Sub
    ''' <summary>
    ''' Copies FormulaResult, computed in the OK handler, into TextBox1 of every frmaddquery in
    ''' frmmain.pnp2. It must run after the OK branches have set FormulaResult.
    ''' </summary>
    Private Sub setvaluetext()
        ' The walk is the same non-recursive, exact-type search as in settoken but without Exit
        ' For, so every direct child TextBox named TextBox1 in each matching frmaddquery is set.
        ' Exceptions are discarded here too.
        Try
            For Each ctrl As Control In frmmain.pnp2.Controls
                If ctrl.Name = "frmaddquery" Then
                    For Each ctr As Control In ctrl.Controls
                        If ctr.Name = "TextBox1" Then
                            If ctr.GetType Is GetType(System.Windows.Forms.TextBox) Then
                                Dim txt As TextBox = CType(ctr, System.Windows.Forms.TextBox)
                                ' FormulaResult becomes text through VB's default conversion. A
                                ' Date shows as it does in ResultText, with the date only at
                                ' midnight, and a day, month or year number shows as its digits.
                                txt.Text = FormulaResult

                            End If
                        End If
                    Next
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
