Namespace SMS_Messenger
Partial Public Class DataExportHelper

    Function mergepreview(ByVal preview As Boolean, ByVal msg As String) As Array
        Dim msgdatasource As New DataSet
        Dim j, k As Integer
        Dim fquery As New frmaddquery
        Dim showquery As String = ""
        Dim wherecase As String = ""
        Try
            Dim addnewp, count, f, p, q As Integer
            Dim duefilter As String
            Dim fvalue As Object
            Dim msgmerge As String
            addnewp = 0
            count = 0
            If templateid_val = 1 Then
                showquery = "policies.perscode,policies.familycode,policies.plan,policies.term,policies.sum,policies.policy_no,client.DESIG_CD as Designation ,trim(client.name) as name,client.mobileno,policies.NEXTPREM,policies.tpremium As [premium], policies.payment,policies.AGCODE"
                wherecase = "client.perscode=policies.perscode and policies.familycode=client.familycode and policies.pflag<>'D' and cflag<>'D' and policies.PAYMENT <> 'S' and policies.STAT_CD <> 'R' and policies.nextprem<policies.premenddt and policies.nextprem is not null  and  policies.nextprem>=Cdate('" & fromduedate & "') And policies.nextprem <= Cdate('" & toduedate & "') order by policies.NEXTPREM,policies.familycode,policies.perscode asc "
            ElseIf templateid_val = 2 Then
                showquery = "policies.perscode,policies.familycode,policies.plan,policies.term,policies.sum,policies.policy_no,client.DESIG_CD as Designation ,trim(client.name) as name,client.mobileno,policies.NEXTPREM,policies.tpremium As [premium], policies.payment,policies.agcode"
                wherecase = "client.perscode=policies.perscode and policies.familycode=client.familycode and policies.pflag<>'D' and cflag<>'D' and policies.PAYMENT <> 'S' and policies.STAT_CD <> 'R' and policies.nextprem<policies.premenddt  and policies.nextprem is not null and datediff('d',policies.nextprem,'" & toduedate & "') between 0 and 180 order by policies.NEXTPREM,policies.familycode,policies.perscode asc"
            ElseIf templateid_val = 3 Then
                showquery = "policies.perscode,policies.payment,policies.familycode,policies.plan,policies.term,policies.sum,policies.policy_no,client.DESIG_CD as Designation ,trim(client.name) as name,client.mobileno,sb.sb_duedate,sb.sb_amount,policies.agcode"
                wherecase = "client.perscode=policies.perscode and policies.familycode=client.familycode and pflag<>'D' and  cflag<>'D' and policies.policy_no=sb.policy_no   and   sb_duedate>=Cdate('" & fromduedate & "') AND sb_duedate<=Cdate('" & toduedate & "') order by sb.sb_duedate,policies.familycode,policies.perscode asc"
            ElseIf templateid_val = 4 Then
                showquery = "policies.payment,policies.perscode,policies.familycode,policies.plan,policies.term,policies.sum,policies.policy_no,client.DESIG_CD as Designation ,trim(client.name) as name,client.mobileno,policies.matdt,policies.matamt,policies.agcode"
                wherecase = "client.perscode=policies.perscode and policies.familycode=client.familycode and policies.pflag<>'D' and client.cflag<>'D' and   policies.matdt>=Cdate('" & fromduedate & "') AND policies.matdt<=Cdate('" & toduedate & "') order by policies.matdt,policies.familycode,policies.perscode asc"
            ElseIf templateid_val = 5 Then
                showquery = "policies.perscode,policies.familycode,policies.plan,policies.term,policies.sum,policies.policy_no,client.DESIG_CD as Designation ,trim(client.name) as name,client.mobileno,policies.NEXTPREM,policies.tpremium As [premium], policies.payment,policies.agcode"
                wherecase = "client.perscode=policies.perscode and policies.familycode=client.familycode and policies.pflag<>'D' and cflag<>'D' and policies.PAYMENT <> 'S' and policies.STAT_CD <> 'R' and policies.nextprem<policies.premenddt  and policies.nextprem is not null and datediff('d',policies.nextprem,'" & toduedate & "') > 180  and datediff('yyyy',policies.nextprem,'" & toduedate & "') < " & lapsedyrs & "  order by policies.NEXTPREM,policies.familycode,policies.perscode asc"
            ElseIf templateid_val = 6 Then
                showquery = "PART_NAME,perscode,familycode,client.DESIG_CD as Designation ,trim(client.name) as name,mobileno,email,mar_dt"
                wherecase = "cflag<>'D' and mar_dt is not null and (Format(mar_dt,'mmdd') between Format(Cdate('" & fromduedate & "'),'mmdd') and Format(Cdate('" & toduedate & "'),'mmdd') or Format(Cdate('" & fromduedate & "'),'mmdd') > Format(Cdate('" & toduedate & "'),'mmdd') and (Format(mar_dt,'mmdd') >= Format(Cdate('" & fromduedate & "'),'mmdd') or Format(mar_dt,'mmdd') <= Format(Cdate('" & toduedate & "'),'mmdd'))) order by Format(mar_dt,'dd/MM'),familycode,perscode asc"
            ElseIf templateid_val = 7 Then
                showquery = "perscode,familycode,client.DESIG_CD as Designation ,trim(client.name) as name,mobileno,email,dob_a"
                wherecase = "cflag<>'D' and dob_a is not null and  (Format(dob_a,'mmdd') between Format(Cdate('" & fromduedate & "'),'mmdd') and Format(Cdate('" & toduedate & "'),'mmdd') or Format(Cdate('" & fromduedate & "'),'mmdd') > Format(Cdate('" & toduedate & "'),'mmdd') and (Format(dob_a,'mmdd') >= Format(Cdate('" & fromduedate & "'),'mmdd') or Format(dob_a,'mmdd') <= Format(Cdate('" & toduedate & "'),'mmdd'))) order by Format(dob_a,'dd/MM'),familycode,perscode asc"
            ElseIf templateid_val = 8 Then
                showquery = "trim(OTHINVEST.NAME) as NAME, OTHINVEST.TELNO as MOBILENO, OTHINVEST.I_TYPE as I_TYPE, OTHINVEST.FDNO as FDNO, OTHINVEST.COMPNAME as COMPNAME, OTHINVEST.DOD as DOD, OTHINVEST.TERM as TERM, OTHINVEST.DOM as DOM, OTHINVEST.AMTDEP as AMTDEP, OTHINVEST.MATAMT as MATAMT"
                wherecase = "DOM>=Cdate('" & fromduedate & "') AND DOM<=Cdate('" & toduedate & "') order by DOM asc union (select NAME, FAMILY.MOBILENO as TELNO, I_TYPE, FDNO, COMPNAME, DOD, TERM, DOM, AMTDEP, MATAMT from (OTHINVESTFAMILY inner join FAMILY on OTHINVESTFAMILY.FAMILYCODE=FAMILY.FAMILYCODE) inner join CLIENT on OTHINVESTFAMILY.PERSCODE=CLIENT.PERSCODE AND OTHINVESTFAMILY.FAMILYCODE=CLIENT.FAMILYCODE where  MONTH(DOM)=" & Month(Date.Today) & " AND YEAR(DOM)=" & Year(Date.Today) & ") "
            ElseIf templateid_val = 9 Then '--- Policy Holder / Customer
                showquery = "familycode,perscode,name,mobileno"
                wherecase = ""
            ElseIf templateid_val = 10 Or templateid_val = 20 Then
                showquery = "policies.plan,policies.term,policies.policy_no,policies.agcode,trim(policies.name) as name,policies.NEXTPREM, policies.premium, policies.payment,policies.mobileno"
                wherecase = "policies.pflag<>'D' and policies.PAYMENT <> 'S' and policies.STAT_CD <> 'R' and policies.nextprem<policies.premenddt and policies.nextprem is not null and  policies.nextprem>=Cdate('" & fromduedate & "') And policies.nextprem<= Cdate('" & toduedate & "') order by policies.NEXTPREM,policies.agcode,policies.name asc"
            ElseIf templateid_val = 11 Or templateid_val = 21 Then
                showquery = "policies.plan,policies.term,policies.policy_no,policies.agcode,trim(policies.name) as name,policies.NEXTPREM, policies.premium, policies.payment,policies.mobileno"
                wherecase = "policies.pflag<>'D' and policies.PAYMENT <> 'S' and policies.STAT_CD <> 'R' and policies.nextprem<policies.premenddt  and policies.nextprem is not null  and datediff('d',policies.nextprem,'" & toduedate & "') between 0 and 180  order by policies.NEXTPREM,policies.agcode,policies.name asc"
            ElseIf templateid_val = 12 Or templateid_val = 22 Then
                showquery = "policies.agcode as [Agency Code],policies.policy_no as [Policy No],policies.name as [Name of Policy Holder],policies.mobileno as [MobileNo],sb.sb_duedate As [SB DueDate],sb.sb_amount as [SB Amount],policies.payment as [Mode],policies.plan as [Plan],policies.term as [Term],policies.sum as [Sum Assured]"
                wherecase = "policies.pflag<>'D' and policies.policy_no=sb.policy_no and  sb_duedate >= Cdate('" & fromduedate & "') AND sb_duedate <= Cdate('" & toduedate & "') order by sb.sb_duedate,policies.agcode,policies.name asc"
            ElseIf templateid_val = 13 Or templateid_val = 23 Then
                showquery = "policies.plan,trim(policies.name) as name, policies.term, policies.policy_no,policies.agcode, policies.matdt,policies.matamt,policies.mobileno"
                wherecase = "policies.pflag<>'D' and policies.matdt>=Cdate('" & fromduedate & "') AND policies.matdt<=Cdate('" & toduedate & "') order by policies.matdt,policies.agcode,policies.name asc"
            ElseIf templateid_val = 14 Or templateid_val = 24 Then
                showquery = "policies.policy_no,policies.agcode,trim(policies.name) as name, policies.plan, policies.term,policies.mobileno"
                wherecase = "(policies.PAYMENT <> 'S') AND (policies.PACODE IS NULL) and (policies.PAYMENT <> 'P') AND (policies.PACODE IS NULL) and (policies.STAT_CD <> 'R') and (policies.STAT_CD <> 'T') and (policies.pflag <> 'D') and policies.nextprem<policies.premenddt  and datediff('d',policies.nextprem,CDate('" & toduedate & "')) > iif(policies.plan in (153,164,177,190),15,iif(policies.plan in (140,172,173,180,181,187,188,901,191,193,194,197,902),60,180)) order by policies.NEXTPREM,policies.agcode,policies.name asc"
            ElseIf templateid_val = 15 Or templateid_val = 25 Then
                showquery = "trim(POLICIES.name) as name,POLICIES.mobileno as mobileno"
                wherecase = "MarriageDate is not null and (Format(MarriageDate,'mmdd') between Format(Cdate('" & fromduedate & "'),'mmdd') and Format(Cdate('" & toduedate & "'),'mmdd') or Format(Cdate('" & fromduedate & "'),'mmdd') > Format(Cdate('" & toduedate & "'),'mmdd') and (Format(MarriageDate,'mmdd') >= Format(Cdate('" & fromduedate & "'),'mmdd') or Format(MarriageDate,'mmdd') <= Format(Cdate('" & toduedate & "'),'mmdd'))) order by Format(MARRIAGEDATE,'dd/MM'),name asc"
            ElseIf templateid_val = 16 Or templateid_val = 26 Then
                showquery = "trim(POLICIES.name) as name,POLICIES.mobileno as mobileno"
                wherecase = "DOB is not null and (Format(DOB,'mmdd') between Format(Cdate('" & fromduedate & "'),'mmdd') and Format(Cdate('" & toduedate & "'),'mmdd') or Format(Cdate('" & fromduedate & "'),'mmdd') > Format(Cdate('" & toduedate & "'),'mmdd') and (Format(DOB,'mmdd') >= Format(Cdate('" & fromduedate & "'),'mmdd') or Format(DOB,'mmdd') <= Format(Cdate('" & toduedate & "'),'mmdd'))) order by Format(DOB,'dd/MM'),name asc"
            ElseIf templateid_val = 17 Or templateid_val = 27 Then
                showquery = "AGENCY_CD,NAME,TelNo,REN_DT"
                wherecase = "REN_DT is not null and REN_DT>=Cdate('" & fromduedate & "') and REN_DT<=Cdate('" & toduedate & "') order by REN_DT asc"
            ElseIf templateid_val = 18 Or templateid_val = 28 Then
                showquery = "trim(agmast.name) as name,agmast.TelNo as TelNo,agmast.AGENCY_CD as AGENCY_CD"
                wherecase = ""
            ElseIf templateid_val = 19 Or templateid_val = 29 Then
                showquery = "trim(POLICIES.name) as name,POLICIES.mobileno as mobileno,POLICIES.agcode as agcode"

                wherecase = ""
            ElseIf templateid_val = 30 Then '--- Branch Balance Notice
                showquery = "HEADNAME As [Name],TELNOS_O as [MobileNo]"
                wherecase = ""
            ElseIf templateid_val = 31 Then '--- Due Details of Welcome Letter
                duefilter = "pflag <> 'D' and PAYMENT <> 'S' and STAT_CD <> 'R' and agcode in (select DISTINCT AGENCY_CD from AGMAST ORDER BY AGENCY_CD)"
                fillmultipleduereport(toduedate, "Access", accesspwd, duefilter)
                showquery = "policies.policy_no, policies.agcode,'F' & policies.familycode as FCode,client.name,MultipleDue.duedate,FAMILY.MOBILENO,policies.issue_dt, policies.nextprem, policies.plan, policies.term, policies.`sum`,trim(str(PREMIUM)) + iif(multipledue.duedate<=ADVPREM,' (A)','') as premium,  policies.branchno as Branch, policies.payment,policies.EPDB"

                wherecase = "policies.perscode = client.perscode AND policies.FAMILYcode = client.familycode AND policies.FAMILYcode = family.familycode and policies.policy_no=multipledue.policy_no and (policies.pflag <> 'D') and (policies.PAYMENT <> 'S')  and (client.cflag <> 'D')  and policies.agcode in (select DISTINCT AGENCY_CD from AGMAST ORDER BY AGENCY_CD) and multipledue.duedate between CDate('" & fromduedate & "') and CDate('" & toduedate & "')"
            ElseIf templateid_val = 32 Or templateid_val = 33 Then '--- Due Details of Welcome Letter
                duefilter = "pflag <> 'D' and datediff('yyyy',policies.nextprem,'" & fromduedate & "') <= 1 and PAYMENT <> 'S' and agcode in (select DISTINCT AGENCY_CD from AGMAST ORDER BY AGENCY_CD)"
                fillmultipleduereport(toduedate, "Access", accesspwd, duefilter)
                showquery = "policies.policy_no, policies.agcode,  policies.name,policies.MOBILENO,MultipleDue.duedate, policies.plan, policies.term, policies.`sum`,trim(str(PREMIUM)) + iif(multipledue.duedate<=ADVPREM,' (A)','') as premium,policies.issue_dt,policies.nextprem,policies.branchno as Branch, policies.payment,policies.EPDB"
                wherecase = "policies.policy_no=multipledue.policy_no and (policies.pflag <> 'D') and (policies.PAYMENT <> 'S')  and policies.agcode in (select DISTINCT AGENCY_CD from AGMAST ORDER BY AGENCY_CD) and multipledue.duedate between CDate('" & fromduedate & "') and CDate('" & toduedate & "')"
            ElseIf templateid_val = 34 Then '--- policies lapse notice
                showquery = "comsnout.DTOFPAY, policies.AGCODE, policies.policy_no, client.name,client.mobileno, comsnout.DUEDATE, policies.PAYMENT, policies.premium, comsnout.LATEFEE, (comsnout.premium + comsnout.latefee) as TOTAL, comsnout.DETAILS,comsnout.PTYPE"

                wherecase = "comsnout.policy_no = policies.policy_no and policies.perscode = client.perscode AND policies.FAMILYcode = client.familycode and policies.pflag<>'D' and client.cflag<>'D' " & _
                            "and comsnout.DTOFPAY between CDate('" & fromduedate & "') and CDate('" & toduedate & "')"
            ElseIf templateid_val = 35 Then
                showquery = " 'F' & policies.familycode as [Family Code] ,'P' & policies.perscode as [Person Code],count(policies.policy_no) as [No of Policy],format(month('" & fromduedate & "') & '-' & year('" & fromduedate & "'),'MMM-yyyy') as [Month],client.DESIG_CD as Designation ,trim(client.name) as name,client.mobileno,sum(policies.sum) as summ,sum(policies.tpremium) as premiumm"

                wherecase = "client.perscode=policies.perscode and policies.familycode=client.familycode and policies.pflag<>'D' and cflag<>'D' and policies.PAYMENT <> 'S' and policies.STAT_CD <> 'R' and policies.nextprem is not null and policies.nextprem<policies.premenddt and  policies.nextprem>=Cdate('" & fromduedate & "') And policies.nextprem <= Cdate('" & toduedate & "') " & _
                            "group by policies.familycode,policies.perscode,client.DESIG_CD ,trim(client.name) ,client.mobileno having count(policies.policy_no)"
            ElseIf templateid_val = 36 Then
                showquery = "'F' & policies.familycode as [Family Code],'P' & policies.perscode as [Person Code],Sum(POLICIES.sum) AS Summ, Count(POLICIES.policy_no) AS [No of Policy], CLIENT.DESIG_CD AS Designation, Trim(client.name) AS name, CLIENT.mobileno, Format(Month(policies.NEXTPREM) & '-' & Year(policies.NEXTPREM),'mmm-yyyy') AS [Month], Sum(POLICIES.tpremium) AS premiumm"

                wherecase = "(((CLIENT.perscode)=[policies].[perscode]) AND ((POLICIES.familycode)=[client].[familycode]) AND ((POLICIES.pflag)<>'D') " & _
                            "AND ((CLIENT.[cflag])<>'D') AND ((POLICIES.PAYMENT)<>'S') AND ((POLICIES.STAT_CD)<>'R') and policies.nextprem<policies.premenddt  AND ((POLICIES.nextprem) Is Not Null) AND ((DateDiff('d',[policies].[nextprem],'" & toduedate & "')) Between 0 And 180))" & _
                            "GROUP BY POLICIES.perscode, POLICIES.familycode, CLIENT.DESIG_CD, Trim(client.name), CLIENT.mobileno, Format(Month(policies.NEXTPREM) & '-' & Year(policies.NEXTPREM),'mmm-yyyy') HAVING (((Count(POLICIES.policy_no))<>False))"
            ElseIf templateid_val = 37 Then
                showquery = "'F' & policies.familycode as [Family Code],'P' & policies.perscode as [Person Code],Sum(POLICIES.sum) AS Summ, Count(POLICIES.policy_no) AS [No of Policy], CLIENT.DESIG_CD AS Designation, Trim(client.name) AS name, CLIENT.mobileno, Format(Month(policies.NEXTPREM) & '-' & Year(policies.NEXTPREM),'mmm-yyyy') AS [Month], Sum(POLICIES.tpremium) AS premiumm"

                wherecase = "client.perscode=policies.perscode and policies.familycode=client.familycode and policies.pflag<>'D' and cflag<>'D' " & _
                            "and policies.PAYMENT <> 'S' and policies.STAT_CD <> 'R' and policies.nextprem<policies.premenddt  and policies.nextprem is not null " & _
                            "and datediff('d',policies.nextprem,'" & toduedate & "') > 180 and datediff('yyyy',policies.nextprem,'" & toduedate & "') < " & lapsedyrs & "  " & _
                            "GROUP BY POLICIES.perscode, POLICIES.familycode, CLIENT.DESIG_CD, Trim(client.name), CLIENT.mobileno, Format(Month(policies.NEXTPREM) & '-' & Year(policies.NEXTPREM),'mmm-yyyy') HAVING (((Count(POLICIES.policy_no))<>False))"
            Else
                showquery = "*"
                wherecase = TemplateCondition
            End If

            If preview = True Then

                Dim retmessage As String = msg

                If datasource = "Access" Then
                    msgdatasource = gettabledata(showquery, IIf(templateid_val = 9 Or templateid_val = 18 Or templateid_val = 19 Or templateid_val = 28 Or templateid_val = 29, tablename & " order by name asc", IIf(templateid_val = 30, tablename & " order by headname asc", tablename)), wherecase, "Access", accesspwd)
                    If templateid_val = 2 Or templateid_val = 5 Or templateid_val = 36 Or templateid_val = 37 Then '---- Late Fee 180 days
                        If msgdatasource.Tables(0).Rows.Count > 0 Then
                            Dim lstfee As LATEFEE
                            If templateid_val = 36 Or templateid_val = 37 Then
                                Dim validupto As String
                                Dim ds As New DataSet
                                Dim fee As Integer
                                Dim total As Double
                                Dim i1 As Integer
                                Dim tot As Integer
                                Dim subquery As String
                                Dim subwhere As String
                                msgdatasource.Tables(0).Columns.Add("LateFee", System.Type.GetType("System.String"))
                                msgdatasource.Tables(0).Columns.Add("ValidUpto", System.Type.GetType("System.String"))
                                For incr = 0 To msgdatasource.Tables(0).Rows.Count - 1
                                    ds = New DataSet
                                    fee = 0
                                    total = 0
                                    If templateid_val = 36 Then
                                        subquery = "'F' & policies.familycode as [Family Code],'P' & policies.perscode as [Person Code],policies.policy_no as [Policy No],client.name as [Name of Policy Holder],client.mobileno as [MobileNo],policies.NEXTPREM as [DueDate],policies.premium as [Premium],policies.plan as [Plan],policies.term as [Term],policies.sum as [Sum Assured] , policies.payment as [Mode],policies.agcode as [Agency Code]"
                                        subwhere = "client.perscode=policies.perscode and policies.familycode=client.familycode and policies.pflag<>'D' and cflag<>'D' and policies.PAYMENT <> 'S' and policies.STAT_CD <> 'R' and policies.nextprem is not null and policies.perscode='" & msgdatasource.Tables(0).Rows(incr)("Person Code").ToString.Replace("P", "") & "' and policies.familycode='" & msgdatasource.Tables(0).Rows(incr)("Family Code").ToString.Replace("F", "") & "' and datediff('d',policies.nextprem,'" & toduedate & "') between 0 and 180 order by policies.NEXTPREM,policies.familycode,policies.perscode asc"
                                    ElseIf templateid_val = 37 Then
                                        subquery = "'F' & policies.familycode as [Family Code],'P' & policies.perscode as [Person Code],policies.policy_no as [Policy No],client.name as [Name Of Policy Holder],client.mobileno as [MobileNo],policies.NEXTPREM as [DueDate],policies.premium as [Premium],policies.plan as [Plan],policies.term as [Term],policies.sum as [Sum Assured], policies.payment as [Mode],policies.agcode as [Agency Code]"
                                        subwhere = "client.perscode=policies.perscode and policies.familycode=client.familycode and policies.pflag<>'D' and cflag<>'D' and policies.PAYMENT <> 'S' and policies.STAT_CD <> 'R' and policies.nextprem is not null and policies.perscode='" & msgdatasource.Tables(0).Rows(incr)("Person Code").ToString.Replace("P", "") & "' and policies.familycode='" & msgdatasource.Tables(0).Rows(incr)("Family Code").ToString.Replace("F", "") & "' and datediff('d',policies.nextprem,'" & toduedate & "') > 180  and datediff('yyyy',policies.nextprem,'" & toduedate & "') < " & lapsedyrs & "  order by policies.NEXTPREM,policies.familycode,policies.perscode asc"
                                    End If
                                    ds = gettabledata(subquery, IIf(templateid_val = 9 Or templateid_val = 18 Or templateid_val = 19 Or templateid_val = 28 Or templateid_val = 29, tablename & " order by name asc", IIf(templateid_val = 30, tablename & " order by headname asc", tablename)), subwhere, "Access", accesspwd)
                                    If ds.Tables(0).Rows.Count > 0 Then
                                        tot = ds.Tables(0).Rows.Count - 1
                                        fee = 0
                                        For i1 = 0 To tot
                                            lstfee = NEWLATEFEE(ds.Tables(0).Rows(i1)("plan").ToString, ds.Tables(0).Rows(i1)("Mode").ToString, Format(Date.Today, "dd/MM/yyyy"), Format(CDate(ds.Tables(0).Rows(i1)("DueDate")), "dd/MM/yyyy"), ds.Tables(0).Rows(i1)("premium").ToString)
                                            total += Double.Parse(lstfee.Total)
                                            validupto = lstfee.ValidUpto

                                        Next
                                    End If
                                    msgdatasource.Tables(0).Rows(incr)("LateFee") = total.ToString
                                    msgdatasource.Tables(0).Rows(incr)("ValidUpto") = Format(Date.Parse(validupto), "MMM-yyyy")
                                Next
                            Else

                                msgdatasource.Tables(0).Columns.Add("LateFee", System.Type.GetType("System.String"))
                                msgdatasource.Tables(0).Columns.Add("ValidUpto", System.Type.GetType("System.DateTime"))


                                For incr = 0 To msgdatasource.Tables(0).Rows.Count - 1
                                    lstfee = NEWLATEFEE(msgdatasource.Tables(0).Rows(incr)("plan").ToString, msgdatasource.Tables(0).Rows(incr)("payment").ToString, Format(Date.Today, "dd/MM/yyyy"), Format(CDate(msgdatasource.Tables(0).Rows(incr)("NEXTPREM")), "dd/MM/yyyy"), msgdatasource.Tables(0).Rows(incr)("premium").ToString)

                                    msgdatasource.Tables(0).Rows(incr)("LateFee") = lstfee.Total
                                    msgdatasource.Tables(0).Rows(incr)("ValidUpto") = lstfee.ValidUpto
                                Next
                            End If
                        End If

                    End If
                ElseIf datasource = "Excel" Then
                    If InStr(wherecase, "#", CompareMethod.Text) Then
                        wherecase = wherecase.Replace("#", "'")
                    End If
                    msgdatasource = gettabledata(showquery, "[" & tablename & "$]", wherecase, "Excel", "")
                End If
                If msgdatasource IsNot Nothing Then

                    merge_array = New String(msgdatasource.Tables(0).Rows.Count - 1, 2) {}
                    f = 1

                    For incr = 1 To Len(msg)

                        For p = f To Len(msg)
                            If Mid(msg, p, 1) = "<" Then
                                Exit For
                            End If
                        Next
                        For q = f To Len(msg)
                            If Mid(msg, q, 1) = ">" Then
                                Exit For
                            End If
                        Next
                        f = q + 1
                        If q <= Len(msg) Then

                            Dim strfieldname As String
                            strfieldname = Mid(msg, p + 1, q - (p + 1))

                            If templateid_val <= 50 Then
                                strfieldname = getrevfieldecelcol(strfieldname)
                                If templateid_val = "34" Then
                                    If strfieldname = "premium" Then
                                        strfieldname = "TOTAL"
                                    End If
                                End If
                            End If


                            For r = 0 To msgdatasource.Tables(0).Rows.Count - 1

                                For j = 0 To msgdatasource.Tables(0).Columns.Count - 1
                                    If strfieldname = msgdatasource.Tables(0).Columns(j).ColumnName Then

                                        addnewp = 1
                                        Exit For
                                    End If
                                Next

                                If addnewp = 1 Then
                                    addnewp = 0
                                Else
                                    fvalue = strfieldname
                                    If count = 1 Then
                                        msgmerge = merge_array(r, 1)
                                    Else
                                        msgmerge = retmessage
                                    End If
                                    GoTo executereplace
                                End If

                                If IsDBNull(msgdatasource.Tables(0).Rows(r).Item(strfieldname)) Then
                                    fvalue = ""
                                Else
                                    If strfieldname = "payment" Then

                                        fvalue = IIf(msgdatasource.Tables(0).Rows(r).Item(strfieldname) = "Y", "yearly", IIf(msgdatasource.Tables(0).Rows(r).Item(strfieldname) = "H", "half-yearly", IIf(msgdatasource.Tables(0).Rows(r).Item(strfieldname) = "Q", "quarterly", IIf(msgdatasource.Tables(0).Rows(r).Item(strfieldname) = "M", "monthly", IIf(msgdatasource.Tables(0).Rows(r).Item(strfieldname) = "S", "single", "PPP")))))

                                    ElseIf strfieldname = "NEXTPREM" Then

                                        fvalue = msgdatasource.Tables(0).Rows(r).Item(strfieldname)
                                        fvalue = Format(fvalue, "dd/MMM/yyyy")

                                    ElseIf strfieldname = "sb_duedate" Then

                                        fvalue = msgdatasource.Tables(0).Rows(r).Item(strfieldname)
                                        fvalue = Format(fvalue, "dd/MMM/yyyy")

                                    ElseIf strfieldname = "DTOFPAY" Then

                                        fvalue = msgdatasource.Tables(0).Rows(r).Item(strfieldname)
                                        fvalue = Format(fvalue, "dd/MMM/yyyy")
                                    ElseIf strfieldname = "ValidUpto" Then
                                        fvalue = msgdatasource.Tables(0).Rows(r).Item(strfieldname)
                                        If templateid_val = 36 Or templateid_val = 37 Then
                                        Else
                                            fvalue = Format(fvalue, "dd/MMM/yyyy")
                                        End If
                                    ElseIf strfieldname = "matdt" Then

                                        fvalue = msgdatasource.Tables(0).Rows(r).Item(strfieldname)
                                        fvalue = Format(fvalue, "dd/MMM/yyyy")

                                    ElseIf strfieldname = "DOM" Then

                                        fvalue = msgdatasource.Tables(0).Rows(r).Item(strfieldname)
                                        fvalue = Format(fvalue, "dd/MMM/yyyy")

                                    ElseIf strfieldname = "REN_DT" Then
                                        fvalue = msgdatasource.Tables(0).Rows(r).Item(strfieldname)
                                        fvalue = Format(fvalue, "dd/MMM/yyyy")
                                    Else
                                        fvalue = msgdatasource.Tables(0).Rows(r).Item(strfieldname)

                                    End If


                                End If

                                count = 1
                                msgmerge = Replace(IIf(incr > 1, merge_array(r, 1), retmessage), "<" & Mid(msg, p + 1, q - (p + 1)) & ">", fvalue, 1, -1, vbBinaryCompare)
executereplace:
                                If templateid_val = 30 Then 'Branch balance notice
                                    merge_array(r, 0) = IIf(IsDBNull(msgdatasource.Tables(0).Rows(r).Item("MobileNo")), "", msgdatasource.Tables(0).Rows(r).Item("MobileNo"))
                                Else
                                    merge_array(r, 0) = IIf(IsDBNull(msgdatasource.Tables(0).Rows(r).Item(colname)), "", msgdatasource.Tables(0).Rows(r).Item(colname))

                                End If


                                merge_array(r, 1) = msgmerge
                                merge_array(r, 2) = r + 1
                            Next
                        End If
                        If (p > Len(msg)) Then
                            Exit For
                        End If
                    Next
                End If
                Return merge_array
            End If

        Catch ex As Exception
            Throw
        Finally

            exlaccesscon.Close()
            exlaccesscon.Dispose()
        End Try

    End Function

End Class
End Namespace
