' Saves an SMS template's settings to the TEMPLATE table and loads a stored template row back into
' the merge form for editing. filltemplate reads values from fields shared across the partial
' class, such as tablename, colname, custname, path and templateid_val, and builds its SQL from
' them by string concatenation, passing text through EscapeSqlText. editmode reads the first row
' of a template query and fills both the form controls and those same fields, so that a later save
' writes the edited values back.
Option Strict Off
Option Explicit On
Namespace SMS_Messenger
Partial Public Class DataExportHelper
    ''' <summary>
    ''' Returns True only when the database call reports success. An unknown mode, or any exception,
    ''' which the empty Catch swallows, leaves the Boolean default of False.
    ''' </summary>
    Function filltemplate(ByVal msg As String, ByVal dup As Boolean, ByVal mode As String, Optional ByVal flg As String = "") As Boolean
        Try
            If mode = "edit" Then
                ' Template 1000 is the only one whose file path may change (editmode enables its
                ' Excel path box), so only its update also writes TemplatePath.
                If templateid_val = 1000 Then
                    ' Apostrophes in the condition become "<" rather than being doubled. dup is
                    ' concatenated as a Boolean, so REMOVEDUPLICATE receives the text True or
                    ' False.
                    If DFourth("AdditionalInfo='" & EscapeSqlText(tablename) & "',Condition='" & TemplateCondition.Replace("'", "<") & "',MobileField='" & EscapeSqlText(colname) & "',Custom='" & EscapeSqlText(custname) & "',TempMessage='" & EscapeSqlText(msg) & "',MobileFieldType='" & EscapeSqlText(templatedatatype) & "',REMOVEDUPLICATE=" & dup & ",TemplatePath='" & EscapeSqlText(path) & "'", " TEMPLATE", "TemplateID=" & templateid_val & "") = True Then
                        filltemplate = True
                    Else
                        filltemplate = False
                    End If
                Else
                    If DFourth("AdditionalInfo='" & EscapeSqlText(tablename) & "',Condition='" & TemplateCondition.Replace("'", "<") & "',MobileField='" & EscapeSqlText(colname) & "',Custom='" & EscapeSqlText(custname) & "',TempMessage='" & EscapeSqlText(msg) & "',MobileFieldType='" & EscapeSqlText(templatedatatype) & "',REMOVEDUPLICATE=" & dup & "", " TEMPLATE", "TemplateID=" & templateid_val & "") = True Then
                        filltemplate = True
                    Else
                        filltemplate = False
                    End If
                End If
            ElseIf mode = "new" Then
                ' The password column is filled only when datasource is "Access". Otherwise an
                ' empty string is stored. Flag takes the optional flg argument, which defaults to
                ' empty.
                If Insertrec("TemplateID,TemplateName,TemplateDs,TemplatePath,OptionalPWD,AdditionalInfo,MobileField,TempMessage,MobileFieldType,REMOVEDUPLICATE,Condition,Flag,Custom", "TEMPLATE", "'" & EscapeSqlText(tempid_val) & "','" & EscapeSqlText(tname) & "','" & EscapeSqlText(tdatasource) & "','" & EscapeSqlText(path) & "','" & IIf(datasource = "Access", EscapeSqlText(accesspwd), "") & "','" & EscapeSqlText(tablename) & "','" & EscapeSqlText(colname) & "','" & EscapeSqlText(msg) & "','" & EscapeSqlText(templatedatatype) & "'," & dup & ",'" & TemplateCondition.Replace("'", "<") & "','" & EscapeSqlText(flg) & "','" & EscapeSqlText(custname) & "'") = True Then
                    filltemplate = True
                Else
                    filltemplate = False
                End If
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal, e.g. it's becomes
    ''' it''s.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
  
    ''' <summary>
    ''' Does nothing when the dataset's first table has no rows. Only row 0 is read.
    ''' </summary>
    Public Sub editmode(ByRef obj As Object, ByVal ds As DataSet)
        Dim bl() As String
        Dim i As Integer
        If ds.Tables(0).Rows.Count > 0 Then
            ' The form must stop being top-level before it can be added to the panel's Controls
            ' further down.
            frmaddmerge.TopLevel = False
            frmaddmerge.txttempname.Text = ds.Tables(0).Rows(0).Item("TemplateName")
            ' Name and source are shown but locked, since the update in filltemplate does not
            ' write TemplateName or TemplateDs.
            frmaddmerge.txttempname.Enabled = False
            frmaddmerge.cmbsource.Text = ds.Tables(0).Rows(0).Item("TemplateDS")
            frmaddmerge.cmbsource.Enabled = False
            If ds.Tables(0).Rows(0).Item("TemplateDS") = "Ms Access" Then
                frmaddmerge.txtaccessfile.Text = ds.Tables(0).Rows(0).Item("TemplatePath")
                frmaddmerge.txtaccessfile.Enabled = False
                frmaddmerge.txtaccesspassword.Text = ds.Tables(0).Rows(0).Item("OptionalPWD")
                frmaddmerge.txtaccesspassword.Enabled = False
                extn = GetFileExtension(ds.Tables(0).Rows(0).Item("TemplatePath").ToString)
                accesspwd = ds.Tables(0).Rows(0).Item("OptionalPWD")
                ' The table list is read with the stored path and password.
                bl = fillaccesscombo(ds.Tables(0).Rows(0).Item("TemplatePath").ToString, ds.Tables(0).Rows(0).Item("OptionalPWD").ToString)
                ' i is still 0 here, so this tests the first returned entry for the "Exception"
                ' marker before listing tables.
                If bl(i) <> "Exception" Then
                    For i = 0 To bl.Length - 1
                        frmaddmerge.cmbaccesstable.Items.Add(bl(i))
                    Next
                    frmaddmerge.cmbaccesstable.Text = ds.Tables(0).Rows(0).Item("AdditionalInfo")
                End If
            ElseIf ds.Tables(0).Rows(0).Item("TemplateDS") = "Ms Excel" Then
                frmaddmerge.txtexcelfile.Text = ds.Tables(0).Rows(0).Item("TemplatePath")
                ' Only template 1000 keeps its Excel path editable, matching the path update in
                ' filltemplate.
                If ds.Tables(0).Rows(0).Item("TemplateID") = 1000 Then
                    frmaddmerge.txtexcelfile.Enabled = True
                Else
                    frmaddmerge.txtexcelfile.Enabled = False
                End If
                extn = GetFileExtension(ds.Tables(0).Rows(0).Item("TemplatePath"))
                bl = fillexcelcombo(ds.Tables(0).Rows(0).Item("TemplatePath"))
                For i = 0 To bl.Length - 1
                    frmaddmerge.cmbsheet.Items.Add(bl(i))
                Next
                frmaddmerge.cmbsheet.Text = ds.Tables(0).Rows(0).Item("AdditionalInfo")
            End If
            ' These fields feed the next filltemplate call, which writes colname and custname back
            ' unchanged unless they are edited.
            templateid = ds.Tables(0).Rows(0).Item("TemplateID").ToString
            colname = ds.Tables(0).Rows(0).Item("MobileField")
            custname = ds.Tables(0).Rows(0).Item("Custom")
            ' A null stored message becomes an empty string.
            templatemsg = IIf(IsDBNull(ds.Tables(0).Rows(0).Item("TempMessage")), "", ds.Tables(0).Rows(0).Item("TempMessage"))
            isduplicate = ds.Tables(0).Rows(0).Item("REMOVEDUPLICATE")
            frmmain.pnp3.Visible = True
            ' The form is embedded in the main window's panel rather than opened as a separate
            ' window.
            frmmain.pnp3.Controls.Add(frmaddmerge)
            frmaddmerge.Show()
        End If
    End Sub
End Class
End Namespace
