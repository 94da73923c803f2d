Imports System.IO
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Data
Imports System.Runtime.InteropServices
Imports SMS_Messenger.Utilities.FTP

Namespace SMS_Messenger
''' <summary>
''' Holds the program-wide shared state and helpers for an SMS sending desktop app. The date helpers
''' chain together: NEWLATEFEE relies on MyDateDiff and ConvertDate, which rely on IsDDMMYYYY, and
''' each one resets and then records failures in the private lasterror. checktrial keeps a trial
''' counter in Key and Times, storing XORStr-encoded copies both in the registry and in files in the
''' Windows directory, so every reader and writer must encode the same way. The settings routines
''' read and write settings.ini through the shared regis object. The one-time upload path needs
''' getftpdetails to fill hostname, userid and pwd before uploadfile runs, and uploadseting calls
''' them in that order.
''' </summary>
Module Module1
    Public versionval As String
    ''' <summary>
    ''' Declared without an As clause, so it is an Object holding a String.
    ''' </summary>
    Public version = "13.04.26"
    Public flagcustom As String = ""
    Public flagquery As String = ""
    Public tempid_val As String = ""
    ''' <summary>
    ''' Created when the module loads but not opened here; nothing in this module assigns it a
    ''' connection string.
    ''' </summary>
    Public exlaccesscon As New OleDb.OleDbConnection
    Public usertemplate As Boolean = False
    Public isedit As Boolean
    Public isnew As Boolean
    Public LastSeenDate As DateTime
    Public datasource As String
    Public path As String
    Public tablename As String
    Public table_name() As String
    Public extn As String
    Public FormulaResult
    Public sqlconstring As String
    Public group As String
    ''' <summary>
    ''' Default sender code and sender name, used before any registration data replaces them.
    ''' </summary>
    Public msgsendusercode As String = "<USER-CODE>"
    Public msgsenduserid As String = "SMS DEMO"
    Public Response As String
    ''' <summary>
    ''' GetWindowsDirectory fills a caller-sized buffer and returns the number of characters it
    ''' copied; GetTheWindowsDirectory relies on that count to cut off the padding.
    ''' </summary>
    Private Declare Function GetWindowsDirectory Lib "kernel32.dll" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Long) As Long
    Private Declare Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Long
    Private Declare Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Long

    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Long

    Public strBAV As String, eMachineId As String, dMachineId As String, reqsenderid As String, appversion As String
    Public Credits As Long, fMachineId As String, nFailed As Integer, nSent As Integer, Credits1 As Integer, schDate As String, schTime As String
    Public demosig As String, chksign As String
    Public MessageTextOne As String, MessageTextTwo As String
    Public ExtraTextOne As String, ExtraTextTwo As String, ExtraTextThree As String, ExtraTextFour As String, ExtraTextFive As String, SelectedNumbers As String, PendingUrlData As String, TemplateCondition As String, PathText As String
    Public ContactGrid(,) As String
    Public mn_temp() As String
    ''' <summary>
    ''' Filled by getnewmergemsg via spilturl: one row per "!"-separated record and up to three
    ''' "~"-separated fields per row.
    ''' </summary>
    Public ParsedUrlRows(,) As String
    Public MessageNumber As Integer
    Public flgval As String
    Public evaluation As Boolean
    Public DateCode As Integer
    Public fromduedate As String
    Public toduedate As String
    Public tabletype As String
    Public isexception As Boolean
    Public Separator As String
    Public isdo As Boolean
    Public isagent As Boolean
    Public isclia As Boolean
    Public reqsend As Boolean
    Public showmessage As String
    Public newhindimsg As String
    Private Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Long, ByVal dwShareMode As Long, ByVal lpSecurityAttributes As Integer, ByVal dwCreationDisposition As Long, ByVal dwFlagsAndAttributes As Long, ByVal hTemplateFile As Long) As Long
    Private Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Long) As Long
    ''' <summary>
    ''' Win32 access, share and creation values in the form CreateFile expects.
    ''' </summary>
    Private Const GENERIC_WRITE = &H40000000
    Private Const GENERIC_READ = &H80000000
    Private Const FILE_SHARE_READ = &H1
    Private Const FILE_SHARE_WRITE = &H2
    Private Const OPEN_EXISTING = 3
    Private Const FILE_ATTRIBUTE_NORMAL = &H80
    Public id As Integer
    Public sqlcon As SqlConnection
    Private bGen(3) As Long
    ''' <summary>
    ''' Last failure recorded by the date helpers; each helper calls clearerror first, so it only
    ''' describes the most recent call.
    ''' </summary>
    Private lasterror As generalerror
    Private varKey As String
    Public Key As String
    ''' <summary>
    ''' Times is the remaining trial count that checktrial derives from the registry and the
    ''' mscomct1 file; 0 is the value it falls back to whenever the two stores disagree or are
    ''' missing.
    ''' </summary>
    Public varMachineId As String, Times As Integer
    Public datamode As String
    Public execute As Integer
    Public PageIndex As Integer
    Public prev1 As Integer
    Public prev2 As Integer
    Public prev3 As Integer
    Public prev4 As Integer
    Public smsusercode As String
    Public appusercode As String
    Public selfusercode As String
    Public merge1(,) As String
    Public upgrade As Boolean
    Public RecordId As Object, app_time As String
    Public mobilenumberfield As String
    Public namefield As String
    Public appid As String = ""
    Public CustomScheduleDate As String
    Public existingnumbers() As String
    Public templateid_val As String
    Public col_name(,) As String
    Public tname As String
    Public tdatasource As String
    Public edittemplate As Boolean
    Public rowcount As Integer
    Public appcount As Integer
    Public iscustom As Boolean
    Public header As Boolean
    Public isduplicate As Boolean
    Public editmode As Boolean = False
    Public colname As String
    Public coldata(,) As String
    Public outlk(,) As String
    Public templateid As String
    Public templatedatatype As String
    Public templatemsg As String
    Public custname As String
    Public optioncount As String
    Public msgedit As Boolean = False
    Public DOL As DateTime
    Public registration_id As String
    Public registration_mode As Integer
    Public end_date As DateTime
    Public accesspwd As String
    ''' <summary>
    ''' Shared object whose WriteINI and ReadINI calls carry all settings.ini traffic in
    ''' SaveSettings, GetSettings, ReadSettings and uploadfile.
    ''' </summary>
    Public regis As New Message.getmessage
    Public categoryid As String
    Public messageid As String
    Public MergeSourceStep, ValueB, MergeFieldsStep, ValueD, ValueE, ValueF, ValueG, ValueH, ValueI, ValueJ

    ''' <summary>
    ''' Compared against by IsInvUserCode; it stays unassigned until GetInvUserCodes fills it.
    ''' </summary>
    Public InvUserCodes() As String
    Private regkey As Microsoft.Win32.RegistryKey
    Private reg_key As Microsoft.Win32.RegistryKey
    Public imagepath As String
    Public SenderId1 As String
    Public SenderId2 As String
    Public SenderId3 As String
    Public strUserCode As String
    Public senderidval As String

    ''' <summary>
    ''' Returns its argument unchanged; callers get back exactly the connection string they pass in.
    ''' </summary>
    Public ReadOnly Property cnstr(ByVal cstring As String) As String
        Get
            Return cstring
        End Get
    End Property
    ''' <summary>
    ''' Resets lasterror so a later check of it reflects only the call that follows; the date
    ''' helpers call this on entry.
    ''' </summary>
    Public Sub clearerror()
        Try
            lasterror.iserror = False
            lasterror.errormsg = ""
        Catch ex As Exception
        End Try
    End Sub
    Public Structure generalerror
        Dim iserror As Boolean
        Dim errormsg As String
    End Structure
    ''' <summary>
    ''' Result of MyDateDiff: whole years, then whole months, then leftover days, each counted after
    ''' the larger units are removed.
    ''' </summary>
    Public Structure DateDifference
        Dim years As Double
        Dim months As Double
        Dim days As Double
    End Structure
    ''' <summary>
    ''' Accepts only the exact form dd/MM/yyyy, with two-digit day and month, slashes at positions 3
    ''' and 6, and a four-digit year. The year range defaults to 1900-3000 when lYear or hYear is 0.
    ''' Days are checked against each month's length using the Gregorian leap rule. For example,
    ''' "29/02/2000" passes, while "29/02/1900" fails because 1900 is divisible by 100 but not by
    ''' 400. check and days do not affect the result.
    ''' </summary>
    Public Function IsDDMMYYYY(ByVal dt As String, Optional ByVal lYear As Integer = 0, Optional ByVal hYear As Integer = 0, Optional ByVal check As Boolean = False, Optional ByVal days As Long = 395) As Boolean
        Try
            clearerror()
            If lYear = 0 Then lYear = 1900
            If hYear = 0 Then hYear = 3000
            ' Length is checked first so the Mid, Left and Right calls below always have all ten
            ' characters to read.
            If Not Len(dt) = 10 Then
                IsDDMMYYYY = False
                Exit Function
            End If

            If Not Mid(dt, 3, 1) = "/" Or Not Mid(dt, 6, 1) = "/" Then
                IsDDMMYYYY = False
                Exit Function
            End If

            If Not IsNumeric(Left(dt, 2)) Or Not IsNumeric(Mid(dt, 4, 2)) Or Not IsNumeric(Right(dt, 4)) Then
                IsDDMMYYYY = False
                Exit Function
            End If
            Dim dd As Integer = CInt(Left(dt, 2))
            Dim mm As Integer = CInt(Mid(dt, 4, 2))
            Dim yy As Integer = CInt(Right(dt, 4))

            If yy < lYear Or yy > hYear Then
                IsDDMMYYYY = False
                Exit Function
            End If

            If mm < 1 Or mm > 12 Then
                IsDDMMYYYY = False
                Exit Function
            End If

            Select Case mm
                Case 1, 3, 5, 7, 8, 10, 12
                    If dd < 1 Or dd > 31 Then
                        IsDDMMYYYY = False
                        Exit Function
                    End If
                Case 2
                    Dim isleap As Boolean = False
                    ' Leap year when divisible by 4, except century years, which must also be
                    ' divisible by 400.
                    If (yy Mod 4 = 0) Then
                        If (yy Mod 100 = 0) Then
                            If (yy Mod 400 = 0) Then isleap = True
                        Else
                            isleap = True
                        End If
                    End If
                    If Not isleap Then
                        If dd < 1 Or dd > 28 Then
                            IsDDMMYYYY = False
                            Exit Function
                        End If
                    Else
                        If dd < 1 Or dd > 29 Then
                            IsDDMMYYYY = False
                            Exit Function
                        End If
                    End If
                Case 4, 6, 9, 11
                    If dd < 1 Or dd > 30 Then
                        IsDDMMYYYY = False
                        Exit Function
                    End If
            End Select
            IsDDMMYYYY = True
        Catch ex As Exception
            lasterror.iserror = True
            lasterror.errormsg = ex.Message
            IsDDMMYYYY = False
        End Try
    End Function
    ''' <summary>
    ''' Builds the date from the year, month and day substrings only when IsDDMMYYYY accepts the
    ''' text. When it rejects the text, the result is never assigned, so the caller gets the default
    ''' Date (1 January 0001) and not an exception.
    ''' </summary>
    Public Function ConvertDate(ByVal dt As String) As Date
        Try
            clearerror()
            If IsDDMMYYYY(dt) Then
                ConvertDate = DateSerial(CInt(Mid(dt, 7, 4)), CInt(Mid(dt, 4, 2)), CInt(Mid(dt, 1, 2)))
            End If
        Catch ex As Exception
            lasterror.iserror = True
            lasterror.errormsg = ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Counts whole years, then whole months, then days by stepping date2 forward one unit at a
    ''' time until it passes date1, then backing off one step. Example: date1 "15/03/2024", date2
    ''' "10/01/2020" steps to 2025 after 5 years, so years is 4 and date2 becomes 10/01/2024. It
    ''' then reaches April after 3 months, so months is 2 and date2 becomes 10/03/2024. It reaches
    ''' the 16th after 6 days, so days is 5. Equal dates give 0,0,0. date1 must not be earlier than
    ''' date2, or years comes out as -1.
    ''' </summary>
    Public Function MyDateDiff(ByVal date1 As String, ByVal date2 As String) As DateDifference
        Dim md As DateDifference, t1, t2 As Date, d1, d2 As Date, y, m, d As Long
        md = Nothing
        Try
            clearerror()
            d1 = ConvertDate(date1)
            d2 = ConvertDate(date2)
            y = 0
            m = 0
            d = 0
            t1 = d1
            t2 = d2
            ' Do Until checks before the body runs, so if date2 already lies after date1, y stays
            ' 0 and the component becomes -1.
            Do Until t2 > t1
                y = y + 1
                t2 = DateAdd("yyyy", 1, t2)
            Loop
            md.years = y - 1
            d2 = DateAdd("yyyy", md.years, d2)
            t1 = d1
            t2 = d2
            Do Until t2 > t1
                m = m + 1
                t2 = DateAdd("m", 1, t2)
            Loop
            md.months = m - 1
            d2 = DateAdd("m", md.months, d2)
            t1 = d1
            t2 = d2
            Do Until t2 > t1
                d = d + 1
                t2 = DateAdd("d", 1, t2)
            Loop
            md.days = d - 1
            ' This final shift of d2 is not read again; the result was already completed in md.
            d2 = DateAdd("d", md.days, d2)
            MyDateDiff = md
        Catch ex As Exception
            MyDateDiff = md
        End Try
    End Function

    ''' <summary>
    ''' Fields are Object: ValidUpto holds a Date, InsPd the number of instalments counted, and
    ''' LateFee_val and Total rounded amounts.
    ''' </summary>
    Public Structure LATEFEE
        Dim ValidUpto, InsPd, LateFee_val, Total As Object
    End Structure
    ''' <summary>
    ''' Computes overdue premium with compounded interest from the first unpaid date (FUPDate) up to
    ''' CalDate, both in dd/MM/yyyy. The listed plan codes carry no interest and all others carry
    ''' 9.5, raised to 12 once the gap exceeds 60 months. Mode sets the months between instalments:
    ''' Y=12, H=6, Q=3, anything else 1. Any exception is swallowed and returns an empty LATEFEE,
    ''' because the result is only assigned at the end.
    ''' </summary>
    Public Function NEWLATEFEE(ByVal Plan As String, ByVal Mode As String, ByVal CalDate As String, ByVal FUPDate As String, ByVal PremAmt As String) As LATEFEE
        Dim lr As LATEFEE, rateofint, costlfe As Double
        lr = Nothing
        Try
            Dim x, y, periods, pmode As Double, fp, calp As DateTime
            Dim adate As Long, insapp, i As Integer, premInstlmnt As Double, Diff1 As DateDifference
            Dim dyear, dmonth, dDays, d2, ddiff As Long
            Select Case Plan
                Case "180", "181", "187", "140", "172", "173", "197", "188", "191", "193", "194", "901", "902"
                    rateofint = 0
                Case Else
                    rateofint = 9.5
            End Select

            Diff1 = MyDateDiff(CalDate, FUPDate)
            dyear = Diff1.years
            dmonth = Diff1.months
            dDays = Diff1.days
            ' The gap in months is years*12 + months, plus one more when the leftover days exceed
            ' 14. For example, 2 years, 1 month and 20 days gives 26.
            d2 = (dyear * 12) + dmonth + IIf(dDays > 14, 1, 0)
            If d2 > 60 Then rateofint = 12

            fp = ConvertDate(FUPDate)
            calp = ConvertDate(CalDate)

            Select Case Mode
                Case "Y"
                    adate = 12
                Case "H"
                    adate = 6
                Case "Q"
                    adate = 3
                Case Else
                    adate = 1
            End Select
            insapp = 0
            costlfe = 0
            ' And binds tighter than Or here, so the test reads as three alternatives. The first
            ' is a non-M/E mode more than 30 days past FUPDate. The second is mode M or E more
            ' than 15 days past. The third is plans 153, 164, 177 or 190 more than 15 days past.
            ' When none holds, the Else branch applies and there is no fee.
            If Not (Mode = "M" Or Mode = "E") And calp > DateAdd(DateInterval.Day, 30, fp) Or ((Mode = "M" Or Mode = "E") And ConvertDate(CalDate) > DateAdd(DateInterval.Day, 15, fp)) Or ((Plan = "153" Or Plan = "164" Or Plan = "177" Or Plan = "190") And calp > DateAdd(DateInterval.Day, 15, fp)) Then
                ' Visits each due date from FUPDate up to CalDate, counting one instalment per
                ' date and adding that instalment's premium with interest for the months it has
                ' been overdue.
                While fp <= calp
                    insapp = insapp + 1
                    Diff1 = MyDateDiff(Format(calp, "dd/MM/yyyy"), Format(fp, "dd/MM/yyyy"))
                    dyear = Diff1.years
                    dmonth = Diff1.months
                    dDays = Diff1.days
                    d2 = (dyear * 12) + dmonth + IIf(dDays > 14, 1, 0)
                    premInstlmnt = 0
                    premInstlmnt = Val(PremAmt)
                    ' Interest compounds in 6-month blocks, with a shorter last block. Example:
                    ' premium 1000 at 9.5 and 8 months overdue runs x=0 with 6 months, giving
                    ' 1000*(1+9.5*0.5/100)=1047.5. It then runs x=1 with 2 months, giving
                    ' 1047.5*(1+9.5*(2/12)/100)≈1064.09. With 0 months, (0-1)\6 is 0, so one pass
                    ' runs with y=0 and adds nothing.
                    For x = 0 To (d2 - 1) \ 6
                        If (x + 1) * 6 <= d2 Then
                            y = 6
                        Else
                            y = d2 - (x * 6)
                        End If
                        y = y / 12
                        premInstlmnt = premInstlmnt + (premInstlmnt * rateofint * y / 100)
                    Next
                    costlfe = costlfe + premInstlmnt
                    fp = DateAdd(DateInterval.Month, adate, fp)
                End While
                lr.InsPd = insapp
                ' The late fee is the total minus the plain premiums. With the single 1000
                ' instalment above, Total is 1064 and LateFee_val is 64.
                lr.LateFee_val = Math.Round(costlfe - Val(PremAmt) * insapp, 0)
                lr.Total = Math.Round(costlfe, 0)

                ' pmode keeps the overdue month count of the last instalment processed, and fp
                ' steps back to that instalment, because the While loop ended one step past
                ' CalDate.
                pmode = d2
                fp = DateAdd(DateInterval.Month, -adate, fp)
                calp = ConvertDate(CalDate)

                ' Moves the calculation date forward one day at a time until the rounded month
                ' count rises above pmode. The day before that point is the last day on which the
                ' same fee still applies.
                Do
                    calp = DateAdd(DateInterval.Day, 1, calp)
                    Diff1 = MyDateDiff(Format(calp, "dd/MM/yyyy"), Format(fp, "dd/MM/yyyy"))
                    dyear = Diff1.years
                    dmonth = Diff1.months
                    dDays = Diff1.days
                    d2 = (dyear * 12) + dmonth + IIf(dDays > 14, 1, 0)
                Loop While d2 <= pmode
                lr.ValidUpto = DateAdd(DateInterval.Day, -1, calp)
            Else
                ' Not yet late, so one instalment is due with no fee, and the grace date is 30
                ' days after FUPDate, or 15 days for modes M and E.
                insapp = 1
                lr.InsPd = insapp
                lr.LateFee_val = 0
                lr.Total = 0
                If Not (Mode = "M" Or Mode = "E") Then
                    lr.ValidUpto = DateAdd(DateInterval.Day, 30, ConvertDate(FUPDate))
                ElseIf (Mode = "M" Or Mode = "E") Then
                    lr.ValidUpto = DateAdd(DateInterval.Day, 15, ConvertDate(FUPDate))
                End If
            End If
            NEWLATEFEE = lr
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Fixed reference values: the screen resolution the layout was designed for, and the original
    ''' size and location of several windows and panels. The fields without initial values below
    ''' mirror these names with a leading c.
    ''' </summary>
    Public apporgxres As Double = 1024
    Public apporgyres As Double = 768
    Public apporgxsize As Double = 868
    Public apporgysize As Double = 724
    Public apporgxloc As Double = 192
    Public apporgyloc As Double = 150
    Public apporgxeval As Double = 525
    Public apporgyeval As Double = 158
    Public apporgxeula As Double = 540
    Public apporgyeula As Double = 455
    Public AppOrigImportMsgX As Double = 519
    Public AppOrigImportMsgY As Double = 328
    Public apporgxconcptquot As Double = 497
    Public apporgyconcptquot As Double = 322
    Public apporgxeulaploc As Double = 0
    Public apporgyeulaploc As Double = 286
    Public apporgxeulapsize As Double = 505
    Public apporgyeulapsize As Double = 149
    Public apporgxreg As Double = 610
    Public apporgyreg As Double = 468
    Public AppPnpX As Double = 657
    Public AppPnpY As Double = 467
    Public xres As Double
    Public yres As Double
    Public CurrentLocX As Double
    Public cyloc As Double
    Public cxsize As Double
    Public cysize As Double
    Public capporgxres As Double
    Public capporgyres As Double
    Public capporgxeval As Double
    Public capporgyeval As Double
    Public capporgxeula As Double
    Public capporgyeula As Double
    Public CapOrigImportMsgX As Double
    Public CapOrigImportMsgY As Double
    Public capporgxconcptquot As Double
    Public capporgyconcptquot As Double
    Public capporgxeulaploc As Double
    Public capporgyeulaploc As Double
    Public capporgxeulapsize As Double
    Public capporgyeulapsize As Double
    Public capporgxreg As Double
    Public capporgyreg As Double
    Public cappmainflx As Double
    Public cappmainfly As Double
    Public CapPnpX As Double
    Public capppnpy As Double
    ''' <summary>
    ''' finalratio scales every position and size in resizeform, and cfont is the Verdana size it
    ''' applies. Both start at 0, so they must be set before resizeform runs, or every control it
    ''' touches shrinks to zero.
    ''' </summary>
    Public xratio As Double
    Public yratio As Double
    Public finalratio As Double
    Public cfont As Single
    ''' <summary>
    ''' Filled by uploadfile with the FTP root listing filtered by GetFiles("web").
    ''' </summary>
    Public filesOnly As SMS_Messenger.Utilities.FTP.FTPdirectory
    Public Const Company As String = "SMS Messenger"
    Public lapsedyrs As Integer
    ''' <summary>
    ''' The FTP client and its credentials; hostname, userid and pwd stay empty until getftpdetails
    ''' succeeds.
    ''' </summary>
    Private fuq As SMS_Messenger.Utilities.FTP.FTPclient
    Private hostname As String = "", userid As String = "", pwd As String = ""
    ''' <summary>
    ''' The settings routines build their file path from this directory plus "\settings.ini".
    ''' </summary>
    Public Function GetAppPath() As String
        Return System.AppDomain.CurrentDomain.BaseDirectory
    End Function
    ''' <summary>
    ''' Tries to cast each child control to MdiClient. Every other control type throws
    ''' InvalidCastException, which is swallowed, so only the MDI client area takes the form's
    ''' BackColor.
    ''' </summary>
    Public Sub setbackcolor(ByRef obj)
        Dim objcontrol As System.Windows.Forms.Control
        Dim mcl As MdiClient
        For Each objcontrol In obj.Controls
            Try
                mcl = objcontrol
                mcl.BackColor = obj.BackColor
            Catch ex As InvalidCastException
            End Try
        Next
    End Sub
    ''' <summary>
    ''' The result is two hex digits per input character, so its length is twice Len(Strg), and an
    ''' empty Strg returns Nothing. An empty Password leaves Code empty, so Asc on an empty string
    ''' throws.
    ''' </summary>
    Public Function EncryptINI(ByVal Strg As String, ByVal Password As String) As String
        Dim i, j, Code, CodeChr, StrgChr, EncryptChr, Encrypt
        j = 1
        Code = ""
        ''Build an encryption code based on your password
        For i = 1 To Len(Password)
            ' Code is the decimal character codes of the password run together. For example, "AB"
            ' gives "6566", so the XOR key cycles through the digit characters "6","5","6","6",
            ' not through the password itself.
            Code = Code & Asc(Mid(Password, i, 1))
        Next
        '' Take each chr() in the string to be encrypted...
        For i = 1 To Len(Strg)
            '' ...find the equivalent numeric password chr() value...
            CodeChr = Asc(Mid(Code, j, 1))
            '' ... add 1 to the counter, so next time we take the neighbouring chr()
            j = j + 1
            ''if j>len(code) then
            ''start reading from the first chr() in the code again
            If j > Len(Code) Then j = 1
            '' ... find the next chr() in the string to be encrypted
            StrgChr = Asc(Mid(Strg, i, 1))
            ''... and xOr it with the numeric value of the password
            EncryptChr = CodeChr Xor StrgChr
            '' ... change the xOr'ed value to hex
            Encrypt = Hex(EncryptChr)
            '' ... if the value is just one hex vale then prepend a 0
            If Len(Encrypt) < 2 Then Encrypt = "0" & Encrypt
            ''... and put it in the pot
            EncryptINI = EncryptINI & Encrypt
        Next
        ''The result is a string of hex numbers
    End Function
    ''' <summary>
    ''' Keeps a trial key and a remaining-use counter, each stored in two places: the registry under
    ''' this app's Trial section, and small files in the Windows directory, all encoded with XORStr.
    ''' "Zorvan" is the GetSetting default, so a result equal to it means the value is absent. With
    ''' isdec True a matching counter is decremented and written back to both stores. Otherwise it
    ''' is only read, and the registry copy is rewritten from the file.
    ''' </summary>
    Public Sub checktrial(Optional ByVal isdec As Boolean = False)
        Dim keytemp As String, timestemp As String, v As String

        ' On first run no key exists, so a random key is saved encoded, read back and decoded into
        ' Key. The loop repeats until VerifyKey accepts the result.
        If GetSetting(My.Application.Info.Title, "Trial", "Key", "Zorvan") = "Zorvan" Then
            'set up the registry entry
            Do
                SaveSetting(My.Application.Info.Title, "Trial", "Key", XORStr(GenerateRandomKey))
                Key = XORStr(GetSetting(My.Application.Info.Title, "Trial", "Key", ""))
            Loop Until VerifyKey(Key)
        Else
            ' Runs only when the registry key decodes to the sentinel and mscomct9 exists. The
            ' real key then comes from that file, and a key on the InvUserCodes list ends the
            ' program. Any other key leaves at once without touching Times.
            If FileIO.FileSystem.FileExists(GetTheWindowsDirectory & "\mscomct9") And XORStr(GetSetting(My.Application.Info.Title, "Trial", "Key", "")) = "Zorvan" Then
                Key = readwrite("r", GetTheWindowsDirectory & "\mscomct9")
                Key = XORStr(Key)
                ' InvUserCodes must already be filled by GetInvUserCodes, because LBound on the
                ' unassigned array throws and checktrial has no handler.
                If IsInvUserCode(Key) Then
                    MsgBox("Update authentication failed." & ControlChars.CrLf & "Please contact your software vendor.", MsgBoxStyle.Critical, Company)
                    End
                Else
                    Exit Sub
                End If
            End If
        End If

        Key = XORStr(GetSetting(My.Application.Info.Title, "Trial", "Key", ""))
        ' When exactly one of the two counter stores exists, Times is 0. Only "both missing" or
        ' "both present" reach the Else branch.
        If FileIO.FileSystem.FileExists(GetTheWindowsDirectory & "\mscomct1") And GetSetting(My.Application.Info.Title, "Trial", "Times", "Zorvan") = "Zorvan" Then
            Times = 0
        ElseIf FileIO.FileSystem.FileExists(GetTheWindowsDirectory & "\mscomct1") = False And GetSetting(My.Application.Info.Title, "Trial", "Times", "Zorvan") <> "Zorvan" Then
            Times = 0
        Else
            keytemp = ""
            timestemp = ""
            ' Both stores missing: both are seeded with the encoded count "10", and Times starts
            ' at 10.
            If FileIO.FileSystem.FileExists(GetTheWindowsDirectory & "\mscomct1") = False Then
                v = "10"
                keytemp = XORStr(v)
                timestemp = XORStr(v)
                readwrite("w", GetTheWindowsDirectory & "\mscomct1", keytemp)
                SaveSetting(My.Application.Info.Title, "Trial", "Times", timestemp)
                Times = 10
            Else
                Dim temp As String = ""
                temp = readwrite("r", GetTheWindowsDirectory & "\mscomct1")
                keytemp = XORStr(temp)
                Dim temp1 As String = GetSetting(My.Application.Info.Title, "Trial", "Times")
                timestemp = XORStr(temp1)

                ' If either copy decodes to "0", or the file and registry copies differ, Times is
                ' 0 and nothing is written back.
                If keytemp = "0" Or timestemp = "0" Or keytemp <> timestemp Then
                    Times = 0
                Else

                    If isdec Then
                        v = Trim(Str(Val(keytemp) - 1))
                    Else
                        v = Trim(Str(Val(keytemp)))
                    End If
                    ' v is a String compared with a number, so it is converted to Double. A stored
                    ' count above 10 gives Times 0.
                    If v > 10 Then
                        Times = 0
                    Else
                        If Not isdec Then
                            ' When the counter is only read, the file value is decoded again and
                            ' copied into the registry, so both stores hold the same count.
                            ' Example: both hold "9" and isdec is True, so "8" is written to both
                            ' and Times is 8.
                            v = XORStr(readwrite("r", GetTheWindowsDirectory & "\mscomct1"))
                        Else
                            readwrite("w", GetTheWindowsDirectory & "\mscomct1", XORStr(v))
                        End If
                        SaveSetting(My.Application.Info.Title, "Trial", "Times", XORStr(v))
                        Times = Val(v)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds five groups of five characters joined by hyphens, giving 29 characters in all, the
    ''' length VerifyKey demands. Each character is a digit or an uppercase letter, chosen with even
    ''' odds. Randomize reseeds from the timer before every character.
    ''' </summary>
    Function GenerateRandomKey() As String
        Const KEY_LEN As Long = 4, TOT_LEN As Long = (KEY_LEN + 1) * 5 - 2 'CONSTANTS TO DEFINE LENGTH OF KEY
        Dim intRandom As Long, strKey(KEY_LEN) As String, lngLoop1 As Long, lngLoop2 As Long
        For lngLoop1 = 0 To KEY_LEN
            For lngLoop2 = 0 To KEY_LEN
                Randomize()
                'TO GENERATE A RANDOM NO FROM 1 TO 2
                Select Case Int((2 * Rnd()) + 1)
                    Case 1
                        intRandom = Int((10 * Rnd()) + 48) ' FOR A NUMBER (48-57)
                    Case 2
                        intRandom = Int((26 * Rnd()) + 65) ' FOR AN ALPHABET (65-90)
                End Select
                strKey(lngLoop1) = strKey(lngLoop1) & Chr(intRandom)
            Next
        Next
        GenerateRandomKey = Join(strKey, "-")
    End Function
    ''' <summary>
    ''' XORs each character code with 77. Applying it twice returns the original text, so the same
    ''' function both encodes and decodes the stored trial values.
    ''' </summary>
    Function XORStr(ByVal p_str As String) As String
        Dim strBytes1 As String, strBytes2 As Integer, strTemp As String
        strTemp = ""
        strBytes1 = ""
        For strBytes2 = 1 To Len(p_str)
            strBytes1 = Asc(Mid(p_str, strBytes2, 1)) Xor 77
            strTemp = strTemp & Chr(strBytes1)
        Next
        XORStr = strTemp
    End Function
    ''' <summary>
    ''' A key passes only when it is exactly 29 characters long and every non-hyphen character is a
    ''' digit or uppercase letter other than code 87. Hyphen positions are not checked. Because
    ''' GenerateRandomKey can produce code 87, checktrial's loop may need several tries.
    ''' </summary>
    Function VerifyKey(ByVal Key As String) As Boolean
        Dim lngLoop As Long, varAscVal As Long
        VerifyKey = True
        If Len(Key) <> 29 Then
            VerifyKey = 0
            Exit Function
        Else
            Key = Replace(Key, "-", "")
            For lngLoop = 1 To Len(Key)
                varAscVal = Asc(Mid(Key, lngLoop, 1))
                If ((varAscVal < 48 Or varAscVal > 57) And (varAscVal < 65 Or varAscVal > 90)) Or varAscVal = 87 Then VerifyKey = 0 : Exit Function
            Next
        End If
    End Function
    ''' <summary>
    ''' Comparison ignores hyphens and letter case, so "a0111-…" and "A0111…" match the same entry.
    ''' </summary>
    Public Function IsInvUserCode(ByVal UserCode As String) As Boolean
        Dim lngLoop As Long
        IsInvUserCode = False
        For lngLoop = LBound(InvUserCodes) To UBound(InvUserCodes)
            If UCase(Replace(UserCode, "-", "")) = UCase(Replace(InvUserCodes(lngLoop), "-", "")) Then IsInvUserCode = True : Exit Function
        Next
    End Function
    ''' <summary>
    ''' Replaces InvUserCodes with a fixed list of nine entries; it must run before IsInvUserCode or
    ''' checktrial consults the list.
    ''' </summary>
    Public Sub GetInvUserCodes()
        ReDim InvUserCodes(0 To 8)
        InvUserCodes(0) = "A0111-14706-19610-01006-77666"
        InvUserCodes(1) = "A0110-59463-10010-06776-66778"
        InvUserCodes(2) = "D0111-15210-07210-01007-38766"
        InvUserCodes(3) = "A0111-14878-03210-01008-73737"
        InvUserCodes(4) = "A0111-57360-10010-08737-37876"
        InvUserCodes(5) = "A0111-15021-13710-01006-66368"
        InvUserCodes(6) = "D0111-57488-10010-06467-86665"
        InvUserCodes(7) = "A0111-58006-10010-08367-77386"
        InvUserCodes(8) = "A0111-15336-24010-01008-78767"
    End Sub
    ''' <summary>
    ''' Passes a 250-space buffer and keeps only the returned count of characters; on an exception
    ''' the result is Nothing.
    ''' </summary>
    Public Function GetTheWindowsDirectory() As String
        Try
            Dim sRes As String, lRes As Long
            sRes = Space(250)
            lRes = GetWindowsDirectory(sRes, 250)
            sRes = Left(sRes, lRes)
            Return sRes
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' In "r" mode it joins lines with no separator until an empty line or the end of the file,
    ''' where ReadLine's Nothing compares equal to "". Example: lines "AB","CD","","EF" return
    ''' "ABCD". In "w" mode it replaces the file with value plus a line break, which ReadLine drops
    ''' again, so one-line values round-trip exactly. Any other mode returns Nothing.
    ''' </summary>
    Public Function readwrite(ByVal mode As String, ByVal filename As String, Optional ByVal value As String = "")
        If mode = "r" Then
            Dim objreader As New IO.StreamReader(filename)
            Dim line As String, content As String
            line = objreader.ReadLine
            content = line
            While line <> ""
                line = objreader.ReadLine()
                content = content & line
            End While
            readwrite = content
            objreader.Close()
        ElseIf mode = "w" Then
            Dim objwriter As New IO.StreamWriter(filename)
            objwriter.WriteLine(value)
            objwriter.Close()
        End If
    End Function
    ''' <summary>
    ''' Overwrites the file each time, so only the latest error's timestamp and Source remain.
    ''' </summary>
    Public Sub logerror(ByVal filename As String, ByVal obj As ErrObject)
        'SaveErrorToLog
        Dim fp As New IO.StreamWriter(filename)
        fp.WriteLine("Date :" & DateTime.Now)
        fp.WriteLine("Time :" & DateTime.Now.ToLocalTime)
        fp.WriteLine("Source :" & obj.Source)
        fp.Close()
    End Sub
    ''' <summary>
    ''' Shows the wait cursor on frmmsgsetup while its SmsWeb control fetches the URL. If the fetch
    ''' throws, the cursor reset is skipped and the result is Nothing.
    ''' </summary>
    Public Function RunWebFunction(ByVal URL As String, Optional ByVal ShowProgress As Boolean = True) As String
        Try
            frmmsgsetup.Cursor = Cursors.WaitCursor
            RunWebFunction = frmmsgsetup.SmsWeb.OpenURL(URL)
            frmmsgsetup.Cursor = Cursors.Default
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Writes 20 keys to the SETTINGS section of settings.ini in the application directory.
    ''' Appending "" turns a Nothing argument into an empty string for the first fifteen keys. On
    ''' Error Resume Next means a failing write is skipped and the remaining keys are still written.
    ''' </summary>
    Public Sub SaveSettings(ByVal version As String, ByVal name As String, ByVal add1 As String, ByVal add2 As String, ByVal add3 As String, ByVal city As String, ByVal pincode As String, ByVal state As String, ByVal sex As String, ByVal dol As String, ByVal phn As String, ByVal mob As String, ByVal email As String, ByVal usercode As String, ByVal regcode As String, ByVal sid As String, ByVal zone As String, ByVal division As String, ByVal branch As String, ByVal agcode As String)
        On Error GoTo er
        regis.WriteINI("SETTINGS", "Application Version", version & "", GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "Name", name & "", GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "Address1", add1 & "", GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "Address2", add2 & "", GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "Address3", add3 & "", GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "City", city & "", GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "PinCode", pincode & "", GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "State", state & "", GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "Sex", sex & "", GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "DOL", dol & "", GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "Tel", phn & "", GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "Mobile", mob & "", GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "SenderID", sid & "", GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "EMail", email & "", GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "UserCode", usercode & "", GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "RegCode", regcode, GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "Zone", zone, GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "Division", division, GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "Branch", branch, GetAppPath() & "\settings.ini")
        regis.WriteINI("SETTINGS", "AGCODE", agcode, GetAppPath() & "\settings.ini")
        Exit Sub
er:
        Resume Next
    End Sub
    ''' <summary>
    ''' Fields are Object and hold whatever ReadINI returns. The zone, division and branch keys that
    ''' SaveSettings writes have no field here, so they are never read back through it.
    ''' </summary>
    Public Structure getini
        Dim version As Object
        Dim name As Object
        Dim add1 As Object
        Dim add2 As Object
        Dim add3 As Object
        Dim city As Object
        Dim pincode As Object
        Dim state As Object
        Dim sex As Object
        Dim dol As Object
        Dim phone As Object
        Dim mob As Object
        Dim sid As Object
        Dim email As Object
        Dim usercode As Object
        Dim regcode As Object
        Dim agcode As Object
    End Structure
    ''' <summary>
    ''' Reads 17 keys from the application's settings.ini; any key whose read fails is skipped by
    ''' Resume Next and keeps its default.
    ''' </summary>
    Public Function GetSettings() As getini
        Dim gi As getini
        On Error GoTo er
        gi.version = regis.ReadINI("SETTINGS", "Application Version", GetAppPath() & "\settings.ini")
        gi.name = regis.ReadINI("SETTINGS", "Name", GetAppPath() & "\settings.ini")
        gi.add1 = regis.ReadINI("SETTINGS", "Address1", GetAppPath() & "\settings.ini")
        gi.add2 = regis.ReadINI("SETTINGS", "Address2", GetAppPath() & "\settings.ini")
        gi.add3 = regis.ReadINI("SETTINGS", "Address3", GetAppPath() & "\settings.ini")
        gi.city = regis.ReadINI("SETTINGS", "City", GetAppPath() & "\settings.ini")
        gi.pincode = regis.ReadINI("SETTINGS", "PinCode", GetAppPath() & "\settings.ini")
        gi.state = regis.ReadINI("SETTINGS", "State", GetAppPath() & "\settings.ini")
        gi.sex = regis.ReadINI("SETTINGS", "Sex", GetAppPath() & "\settings.ini")
        gi.dol = regis.ReadINI("SETTINGS", "DOL", GetAppPath() & "\settings.ini")
        gi.phone = regis.ReadINI("SETTINGS", "Tel", GetAppPath() & "\settings.ini")
        gi.mob = regis.ReadINI("SETTINGS", "Mobile", GetAppPath() & "\settings.ini")
        gi.sid = regis.ReadINI("SETTINGS", "SenderID", GetAppPath() & "\settings.ini")
        gi.email = regis.ReadINI("SETTINGS", "EMail", GetAppPath() & "\settings.ini")
        gi.usercode = regis.ReadINI("SETTINGS", "UserCode", GetAppPath() & "\settings.ini")
        gi.regcode = regis.ReadINI("SETTINGS", "RegCode", GetAppPath() & "\settings.ini")
        gi.agcode = regis.ReadINI("SETTINGS", "Agcode", GetAppPath() & "\settings.ini")
        GetSettings = gi
        Exit Function
er:
        Resume Next
    End Function
    ''' <summary>
    ''' Reads the same keys from any given INI file except version, sid, usercode and regcode, which
    ''' stay Nothing in the result.
    ''' </summary>
    Public Function ReadSettings(ByVal path As String) As getini
        Dim gi As getini
        On Error GoTo er
        gi = Nothing

        gi.name = regis.ReadINI("SETTINGS", "Name", path)
        gi.add1 = regis.ReadINI("SETTINGS", "Address1", path)
        gi.add2 = regis.ReadINI("SETTINGS", "Address2", path)
        gi.add3 = regis.ReadINI("SETTINGS", "Address3", path)
        gi.city = regis.ReadINI("SETTINGS", "City", path)
        gi.pincode = regis.ReadINI("SETTINGS", "PinCode", path)
        gi.state = regis.ReadINI("SETTINGS", "State", path)
        gi.sex = regis.ReadINI("SETTINGS", "Sex", path)
        gi.dol = regis.ReadINI("SETTINGS", "DOL", path)
        gi.phone = regis.ReadINI("SETTINGS", "Tel", path)
        gi.mob = regis.ReadINI("SETTINGS", "Mobile", path)
        gi.email = regis.ReadINI("SETTINGS", "EMail", path)
        gi.agcode = regis.ReadINI("SETTINGS", "Agcode", path)
        ReadSettings = gi
        Exit Function
er:
        Resume Next
    End Function
    ''' <summary>
    ''' Changes the short date format of the current Windows user for every program, to the
    ''' dd/MM/yyyy form that IsDDMMYYYY and the date helpers parse.
    ''' </summary>
    Public Sub SetDateFormat()
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sShortDate", "dd/MM/yyyy")
    End Sub
    ''' <summary>
    ''' Parses the pending "!"/"~" data into ParsedUrlRows, then fills the message column of every
    ''' row in obj's grdmobilelist and clears Column3. For template IDs 9, 18, 19, 28, 29 and 30 the
    ''' message is showmes alone. For other templates showmes gets demosig appended, unless
    ''' usertemplate is set, in which case the grid is left unchanged. templateid_val is compared
    ''' numerically, so a non-numeric value throws, is swallowed, and nothing changes.
    ''' </summary>
    Public Sub getnewmergemsg(ByRef obj As Object, ByVal showmes As String)
        Dim ds As New DataSet
        Dim ds1 As New DataSet
        Dim i, k, j As Integer
        Dim l1() As String
        Dim l As Integer = 0
        Dim l2() As String
        Dim l3() As String
        Dim l4() As String
        Dim l_val As Integer
        Dim FilterCheck As String = ""
        Dim lst() As String
        Dim obj1 As New DataExportHelper
        Dim col As Integer = 0
        Dim dt As New DataSet
        Dim mo() As String
        Dim mo1() As String
        Dim mo2() As String
        Dim mssg As String
        Dim mymsg As String
        Try
            ' Removing trailing "!" keeps the split from producing an empty last record.
            PendingUrlData = PendingUrlData.TrimEnd("!")
            ParsedUrlRows = spilturl(PendingUrlData)
            If templateid_val = 9 Or templateid_val = 18 Or templateid_val = 19 Or templateid_val = 28 Or templateid_val = 29 Or templateid_val = 30 Then
                For i = 0 To (obj.grdmobilelist.rows.count - 1)
                    obj.grdmobilelist.rows(i).cells("Column4").value = showmes
                    obj.grdmobilelist.rows(i).cells("Column3").value = ""
                Next
            Else
                If Not usertemplate Then
                    For i = 0 To (obj.grdmobilelist.rows.count - 1)
                        obj.grdmobilelist.rows(i).cells("Column4").value = showmes & demosig
                        obj.grdmobilelist.rows(i).cells("Column3").value = ""
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Splits records on "!" and fields on "~" into a 2-D array with three columns. Example:
    ''' "a~b~c!d~e" gives rows (a,b,c) and (d,e,Nothing). A record with more than three fields
    ''' overflows the column range, which is caught, and the result is Nothing.
    ''' </summary>
    Public Function spilturl(ByVal arr As String)
        Dim lstrec() As String
        Dim lstkey() As String
        Dim arrkey(,) As String = Nothing
        Try
            lstrec = arr.Split("!")
            ReDim arrkey(UBound(lstrec), 2)
            Dim l, m As Integer
            For l = 0 To UBound(lstrec)
                lstkey = lstrec(l).Split("~")
                For m = 0 To UBound(lstkey)
                    arrkey(l, m) = lstkey(m)
                Next
            Next
            spilturl = arrkey
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Finds frmsendmsg inside frmmain's pnp panel and rebuilds its grdmobilelist from arr, which
    ''' needs at least four columns. It fills the message box, disables the import and add buttons,
    ''' and sets rdcustom to follow iscustom. lstr is a comma list of row indexes to leave out, in
    ''' the "2,5," form removeduplicates returns. Rows whose number fails SuggestMobile plus
    ''' ValidateMobile are dropped.
    ''' </summary>
    Public Sub setgrid(ByVal arr(,) As String, ByVal message As String, ByVal lstr As String)
        Dim ctrl, ctrl1, ctrl2 As System.Windows.Forms.Control
        Dim dataGridView1 As DataGridView
        Dim row, i, j As Integer
        Dim obj1 As New DataExportHelper
        Try
            Dim lst_arr() As String = lstr.Split(",")
            For Each ctrl In frmmain.pnp.Controls
                If ctrl.Name = "frmsendmsg" Then
                    For Each ctrl1 In ctrl.Controls
                        If ctrl1.Name = "grdmobilelist" Then
                            ' The exact type must match, so a control derived from DataGridView,
                            ' TextBox, Button or Label with the same name is skipped.
                            If ctrl1.GetType Is GetType(DataGridView) Then
                                dataGridView1 = ctrl1
                                dataGridView1.Rows.Clear()
                                For row = 0 To UBound(arr)
                                    If Not lst_arr Is Nothing Then
                                        For i = 0 To UBound(lst_arr)
                                            If Not lst_arr(i) = "" Then
                                                ' A row listed in lstr jumps to the label just
                                                ' before Next, skipping to the next row. Empty
                                                ' entries, such as the one a trailing comma leaves,
                                                ' are ignored.
                                                If row = Val(lst_arr(i)) Then
                                                    GoTo l1
                                                End If
                                            End If
                                        Next
                                    End If
                                    If obj1.ValidateMobile(obj1.SuggestMobile(arr(row, 0))) Then
                                        dataGridView1.Rows.Add()
                                        ' j counts only rows actually added; because the grid was
                                        ' cleared, it is also the index of the new row. Grid cells
                                        ' 1, 3, 4 and 5 take arr columns 0, 3, 1 and 2.
                                        dataGridView1.Rows(j).Cells(1).Value = arr(row, 0).TrimStart(" ")
                                        dataGridView1.Rows(j).Cells(3).Value = arr(row, 3)
                                        dataGridView1.Rows(j).Cells(4).Value = arr(row, 1)
                                        dataGridView1.Rows(j).Cells(5).Value = arr(row, 2)
                                        j += 1
                                    End If
l1:
                                Next
                            End If
                        ElseIf ctrl1.Name = "txtmessage" Then
                            If ctrl1.GetType Is GetType(TextBox) Then
                                Dim txt As TextBox = ctrl1
                                txt.Text = message
                            End If
                        ElseIf ctrl1.Name = "btnimport" Then
                            If ctrl1.GetType Is GetType(Button) Then
                                Dim btn As Button = ctrl1
                                btn.Enabled = False
                            End If
                        ElseIf ctrl1.Name = "Button1" Then
                            If ctrl1.GetType Is GetType(Button) Then
                                Dim btn As Button = ctrl1
                                btn.Enabled = False
                            End If
                        ElseIf ctrl1.Name = "btnadd" Then
                            If ctrl1.GetType Is GetType(Button) Then
                                Dim btn As Button = ctrl1
                                btn.Enabled = False
                            End If
                        ElseIf ctrl1.Name = "GroupBox1" Then

                        ElseIf ctrl1.Name = "GroupBox2" Then
                            For Each ctrl2 In ctrl1.Controls
                                If ctrl2.Name = "rdcustom" Then
                                    Dim rdcustom As RadioButton = ctrl2
                                    If iscustom Then
                                        rdcustom.Enabled = True
                                        rdcustom.Checked = True
                                    Else
                                        rdcustom.Enabled = False
                                        rdcustom.Checked = False
                                    End If
                                End If
                            Next
                        End If
                    Next
                End If
            Next
            ' A second pass over the same form writes the added-row count to lblrecords, for
            ' example "12 Records".
            For Each ctrl2 In frmmain.pnp.Controls
                If ctrl2.Name = "frmsendmsg" Then
                    For Each ctrl1 In ctrl2.Controls
                        If ctrl1.Name = "lblrecords" Then
                            If ctrl1.GetType Is GetType(Label) Then
                                Dim lbl As Label = ctrl1
                                lbl.Text = j.ToString & " Records"
                            End If
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub
    ''********************Resize form***********************
    Public Sub resizeform(ByRef obj)
        ' Multiplies Top, Left, Height and Width by finalratio and sets a Verdana font of size
        ' cfont on controls down to the nesting depths spelled out below. Panels named pnp and
        ' pnp2 are skipped along with everything inside them. The properties are integers, so each
        ' product is rounded. Scaling accumulates, so a second call on the same form scales it
        ' again: a Top of 100 at ratio 1.25 becomes 125, then 156.
        Dim ctrl As System.Windows.Forms.Control
        Dim ctrl1 As System.Windows.Forms.Control
        Dim ctrl2 As System.Windows.Forms.Control
        Dim ctrl3 As System.Windows.Forms.Control
        Dim ctrl4 As System.Windows.Forms.Control
        Dim ctrl5 As System.Windows.Forms.Control
        Dim ctrl6 As System.Windows.Forms.Control
        Dim ctrl7 As System.Windows.Forms.Control
        Dim ctrl8 As System.Windows.Forms.Control
        Try
            For Each ctrl In obj.Controls
                If TypeOf (ctrl) Is System.Windows.Forms.Panel Then
                    If ctrl.Name = "pnp" Or ctrl.Name = "pnp2" Then
                        Continue For
                    End If
                    ctrl.Top = ctrl.Top * finalratio
                    ctrl.Left = ctrl.Left * finalratio
                    ctrl.Height = ctrl.Height * finalratio
                    ctrl.Width = ctrl.Width * finalratio
                    ctrl.Font = New Font("Verdana", cfont, FontStyle.Regular)
                    For Each ctrl1 In ctrl.Controls
                        If TypeOf (ctrl1) Is System.Windows.Forms.Panel Then
                            For Each ctrl2 In ctrl1.Controls
                                ctrl2.Top = ctrl2.Top * finalratio
                                ctrl2.Left = ctrl2.Left * finalratio
                                ctrl2.Height = ctrl2.Height * finalratio
                                ctrl2.Width = ctrl2.Width * finalratio
                                ctrl2.Font = New Font("Verdana", cfont, FontStyle.Regular)
                            Next
                        Else
                            ctrl1.Top = ctrl1.Top * finalratio
                            ctrl1.Left = ctrl1.Left * finalratio
                            ctrl1.Height = ctrl1.Height * finalratio
                            ctrl1.Width = ctrl1.Width * finalratio
                            ctrl1.Font = New Font("Verdana", cfont, FontStyle.Regular)
                        End If
                    Next
                ElseIf TypeOf (ctrl) Is System.Windows.Forms.GroupBox Then
                    ctrl.Top = ctrl.Top * finalratio
                    ctrl.Left = ctrl.Left * finalratio
                    ctrl.Height = ctrl.Height * finalratio
                    ctrl.Width = ctrl.Width * finalratio
                    ctrl.Font = New Font("Verdana", cfont, FontStyle.Regular)
                    For Each ctrl1 In ctrl.Controls
                        If TypeOf (ctrl1) Is System.Windows.Forms.GroupBox Then
                            ctrl1.Top = ctrl1.Top * finalratio
                            ctrl1.Left = ctrl1.Left * finalratio
                            ctrl1.Height = ctrl1.Height * finalratio
                            ctrl1.Width = ctrl1.Width * finalratio
                            ctrl1.Font = New Font("Verdana", cfont, FontStyle.Regular)
                            For Each ctrl2 In ctrl1.Controls
                                ctrl2.Top = ctrl2.Top * finalratio
                                ctrl2.Left = ctrl2.Left * finalratio
                                ctrl2.Height = ctrl2.Height * finalratio
                                ctrl2.Width = ctrl2.Width * finalratio
                                ctrl2.Font = New Font("Verdana", cfont, FontStyle.Regular)
                            Next
                        ElseIf TypeOf (ctrl1) Is System.Windows.Forms.Panel Then
                            ctrl1.Top = ctrl1.Top * finalratio
                            ctrl1.Left = ctrl1.Left * finalratio
                            ctrl1.Height = ctrl1.Height * finalratio
                            ctrl1.Width = ctrl1.Width * finalratio
                            ctrl1.Font = New Font("Verdana", cfont, FontStyle.Regular)
                            For Each ctrl2 In ctrl1.Controls
                                If TypeOf (ctrl2) Is System.Windows.Forms.Panel Then
                                    ctrl2.Top = ctrl2.Top * finalratio
                                    ctrl2.Left = ctrl2.Left * finalratio
                                    ctrl2.Height = ctrl2.Height * finalratio
                                    ctrl2.Width = ctrl2.Width * finalratio
                                    ctrl2.Font = New Font("Verdana", cfont, FontStyle.Regular)
                                    For Each ctrl4 In ctrl2.Controls
                                        ctrl4.Top = ctrl4.Top * finalratio
                                        ctrl4.Left = ctrl4.Left * finalratio
                                        ctrl4.Height = ctrl4.Height * finalratio
                                        ctrl4.Width = ctrl4.Width * finalratio
                                        ctrl4.Font = New Font("Verdana", cfont, FontStyle.Regular)
                                    Next
                                Else
                                    ctrl2.Top = ctrl2.Top * finalratio
                                    ctrl2.Left = ctrl2.Left * finalratio
                                    ctrl2.Height = ctrl2.Height * finalratio
                                    ctrl2.Width = ctrl2.Width * finalratio
                                    ctrl2.Font = New Font("Verdana", cfont, FontStyle.Regular)
                                End If
                            Next
                        Else
                            ctrl1.Top = ctrl1.Top * finalratio
                            ctrl1.Left = ctrl1.Left * finalratio
                            ctrl1.Height = ctrl1.Height * finalratio
                            ctrl1.Width = ctrl1.Width * finalratio
                            ctrl1.Font = New Font("Verdana", cfont, FontStyle.Regular)
                        End If

                    Next
                Else
                    ctrl.Top = ctrl.Top * finalratio
                    ctrl.Left = ctrl.Left * finalratio
                    ctrl.Height = ctrl.Height * finalratio
                    ctrl.Width = ctrl.Width * finalratio
                    ctrl.Font = New Font("Verdana", cfont, FontStyle.Regular)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns a comma-terminated list of row indexes that repeat an earlier row's number (column
    ''' 0) and message (column 1). Empty numbers and the placeholder message never count as
    ''' duplicates. Example: identical rows 0, 2 and 5 yield "2,5,", and the check on the
    ''' comma-wrapped list stops 5 being added twice. It returns "" when there are no duplicates,
    ''' and the list format is what setgrid's lstr expects.
    ''' </summary>
    Public Function removeduplicates(ByVal arr(,) As String)
        Dim i, j, k As Integer
        Dim FilterCheck As Integer = 0
        Dim blnFlag As Boolean = False, duplicaterows As String = ""
        Try
            For j = 0 To UBound(arr)
                For k = j + 1 To UBound(arr)
                    If Not arr(j, 0) = "" And Not arr(k, 0) = "" Then
                        If arr(j, 0) = arr(k, 0) Then
                            If Not arr(j, 1) = "<Type your custom message here>" And Not arr(k, 1) = "<Type your custom message here>" Then
                                If arr(j, 1) = arr(k, 1) Then
                                    duplicaterows = IIf(InStr("," & duplicaterows, "," & k.ToString & ",", CompareMethod.Text), duplicaterows & "", duplicaterows & k.ToString & ",")
                                End If
                            End If
                        End If
                    End If
                Next
            Next
            removeduplicates = duplicaterows
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Takes the first day of the following month and subtracts one day. DateSerial rolls month 13
    ''' into January of the next year, so 15/12/2024 gives 31/12/2024 and 15/02/2024 gives
    ''' 29/02/2024. The "MM" text plus 1 is added as a number under late binding.
    ''' </summary>
    Public Function MonthLastDay(ByVal dCurrDate As Date)
        Dim dNextMnthFrstDay As DateTime
        Try
            MonthLastDay = Nothing
            dNextMnthFrstDay = DateSerial(Format(dCurrDate, "yyyy"), Format(dCurrDate, "MM") + 1, 1)
            MonthLastDay = DateAdd(DateInterval.Day, -1, dNextMnthFrstDay)
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Runs only when Windows reports a connection and settings.ini exists. It relies on hostname,
    ''' userid and pwd from getftpdetails, and uploads the file to the FTP root as
    ''' "&lt;usercode&gt;.ini", with spaces taken out of the stored user code. Errors are shown to
    ''' the user in a message box.
    ''' </summary>
    Public Sub uploadfile()
        Dim usercode As String
        Try
            If SMS_Messenger.InternetCS.IsConnectedToInternet = True Then
                If FileIO.FileSystem.FileExists(GetAppPath() & "\settings.ini") = True Then
                    fuq = New FTPclient(hostname, userid, pwd)
                    filesOnly = fuq.ListDirectoryDetail("/").GetFiles("web")
                    usercode = regis.ReadINI("SETTINGS", "USERCODE", GetAppPath() & "\settings.ini").Replace(" ", "")
                    fuq.Upload(GetAppPath() & "\settings.ini", "/" & usercode & ".ini")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Public Function getftpdetails() As Boolean
        Dim cls As New DataExportHelper
        Try
            ' The user code goes into the query string; a response containing "True" is taken to
            ' carry the host, user and password as the second to fourth "~"-separated fields.
            Response = cls.RunWebFunction2("http://www.vendorportal.example/mis/SettingFileOnline.aspx?UserCode=" & strUserCode & "&sync=SettingFile", False)
            If InStr(Response, "True") Then
                hostname = "ftp://" & Response.Split("~")(1)
                userid = Response.Split("~")(2)
                pwd = Response.Split("~")(3)
                getftpdetails = True
            End If
        Catch ex As Exception
            getftpdetails = False
        End Try
    End Function
    ''' <summary>
    ''' Uploads only after getftpdetails has filled the credentials, since uploadfile reads them.
    ''' </summary>
    Public Sub uploadseting()
        Try
            If getftpdetails() Then uploadfile()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The registry flag Startup/Top set to "Y" marks the upload as done. It is written after every
    ''' attempt, because uploadseting swallows failures, so a failed upload is not retried on later
    ''' starts.
    ''' </summary>
    Public Sub checksettingfile()
        Dim uploaded As String
        uploaded = GetSetting("SMS MESSENGER", "Startup", "Top")
        If uploaded = "Y" Then Exit Sub
        uploadseting()
        SaveSetting("SMS MESSENGER", "Startup", "Top", "Y")
    End Sub
    ''' <summary>
    ''' Asks wininet whether the system has an Internet connection; the connection-type flags it
    ''' returns in Description are discarded.
    ''' </summary>
    Public Class InternetCS
        <DllImport("wininet.dll", _
        EntryPoint:="InternetGetConnectedState")> _
    Private Shared Function InternetGetConnectedState(ByRef Description As Integer, ByVal ReservedValue As Integer) As Boolean

        End Function
        Public Shared Function IsConnectedToInternet() As Boolean
            Dim Desc As Integer
            Return InternetGetConnectedState(Desc, 0)
        End Function
    End Class
End Module
End Namespace
