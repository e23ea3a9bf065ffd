' Works out tax deduction and collection rates and related checks, and makes sure two supporting
' tables exist in whichever database engine the global blnIsMySql flag selects.
' GetReasonCertificate first ensures the short-deduction register exists through
' CheckShortDeductionTable. It then looks up a one-character reason and a certificate number for
' an assessee, year, form, PAN and section. GetTDSTCSRate takes such a reason: "C", or a
' placeholder PAN, forces a flat rate, and otherwise the section code picks a percentage.
' CheckSeniorCitizen and SuffixOfDay are standalone helpers, and routines with handlers show
' errors in a message box and return with outputs as last set.
Partial Module GalreRen_TDS

    Public Sub GetTDSTCSRate(strFY As String, strSec As String, strPAN As String, strReason As String, strCertNo As String, dblAmtPay As Double, ByRef dblRate As Double, Optional strNatureOfRemitance As String = "", Optional blnTransporter As Boolean = False, Optional strStatus As String = "", Optional strResStatus As String = "", Optional ByRef blnEduCess As Boolean = False, Optional ByRef blnSC As Boolean = False, Optional ByRef dblSCRate As Double = 0, Optional strForm As String = "", Optional strNatureOfPayment As String = "", Optional strPaymentDate As String = "")
        Dim blnCompany As Boolean, lnNonResPerson As Boolean, blnNRIPAN As Boolean

        On Error GoTo ErrHandler

        ' Resetting here means an unmatched section, or an error raised before a case runs, leaves
        ' 0 in dblRate rather than the caller's old value.
        dblRate = 0
        blnCompany = False : lnNonResPerson = False : blnNRIPAN = False

        'Exception case
        If strReason = "C" Or UCase(strPAN) = "PANINVALID" Or UCase(strPAN) = "PANNOTAVBL" Or UCase(strPAN) = "PANAPPLIED" Or UCase(strPAN) = "" Then
            ' Reason "C", an empty PAN, or any of the three placeholder PAN texts (compared after
            ' UCase) skip the section table entirely: form 143 gets 5 and every other form gets
            ' 20, whatever the section.
            If strForm = "143" Then
                dblRate = 5
                Exit Sub
            Else
                dblRate = 20

                Exit Sub
            End If
        Else
            'PAN Available
            'Check 4th char of PAN
            If Len(strPAN) >= 4 Then
                ' Mid is 1-based, so this reads the fourth character; a PAN shorter than four
                ' characters, or one whose fourth character is neither P nor H, leaves both flags
                ' False.
                If UCase(Mid(strPAN, 4, 1)) = "P" Then
                    lnNonResPerson = True
                ElseIf UCase(Mid(strPAN, 4, 1)) = "H" Then
                    blnNRIPAN = True
                End If
            End If

        End If

        ' Codes are compared as exact strings, so a code with spaces or a different format falls
        ' to Case Else. Only 1004 and 1005 depend on the PAN flags; every other code ignores them.
        Select Case strSec

            Case Is = "1004"
                ' For example, a PAN whose fourth character is P gives 10 under 1004, while one
                ' whose fourth character is C gives 0.
                If lnNonResPerson Or blnNRIPAN Then
                    dblRate = 10
                Else
                    dblRate = 0
                End If
            Case Is = "1005"
                ' The split runs the other way from 1004: a flagged PAN gets 2 and any other PAN
                ' gets 10.
                If lnNonResPerson Or blnNRIPAN Then
                    dblRate = 2
                Else
                    dblRate = 10
                End If
            Case Is = "1006", "1008", "1026", "1030", "1063", "1064", "1065", "1068", "1069", "1070", "1071", "1072", "1073", "1074", "1086", "1088", "1089", "1090", "1091", "1092"
                dblRate = 2

            Case Is = "1009", "1011", "1012", "1013", "1014", "1015", "1017", "1018", "1019", "1020", "1021", "1022", "1027", "1028", "1029", "1033", "1034", "1066", "1067"
                dblRate = 10

            Case Is = "1023"
                dblRate = 1

            Case Is = "1024"
                dblRate = 2

            Case Is = "1031", "1035"
                dblRate = 0.1

            Case Is = "1037", "1038", "1075", "1076", "1077", "1078", "1079", "1080", "1081", "1082", "1083", "1084", "1085"
                dblRate = 1

            Case Is = "1058", "1059", "1060", "1061", "1062"
                dblRate = 30

            Case Is = "1087", "1039"
                dblRate = 20
            Case Is = "1040"
                dblRate = 5
            Case Else
                ' Unlisted codes yield 0 rather than raising an error, so callers cannot tell an
                ' unknown section from a zero rate.
                dblRate = 0
        End Select
CATCH_EXIT:
        Exit Sub

ErrHandler:
        ' After the message, execution resumes at CATCH_EXIT, so dblRate keeps whatever value it
        ' held when the error occurred.
        MsgBox("Error at GetTDSTCSRate : " & Err.Description.ToString)
        Resume CATCH_EXIT
    End Sub


    '========================================
    Function GetRateInForce() As Double
    End Function
    '========================================
    Function SuffixOfDay(Day As Integer)
        ' The string labels are converted to numbers for comparison with the Integer, so 1, 21 and
        ' 31 give "st", 2 and 22 give "nd", 3 and 23 give "rd", and everything else, including 11,
        ' 12 and 13, gives "th".
        Select Case Day
            Case ("1"), ("21"), ("31")
                Return ("st")

            Case ("2"), ("22")
                Return ("nd")

            Case ("3"), ("23")
                Return ("rd")

            Case Else
                Return ("th")
        End Select
    End Function

    Public Sub CheckSeniorCitizen(strAYBegionDate As String, strDOB As String, ByRef blnSenior As Boolean, ByRef blnSuperSenior As Boolean)
        'Tue Aug 05,2014
        Dim dtAYBegin As Date, dtDOB As Date

        On Error GoTo ErrHandler
        ' An unparsable birth date returns at once, leaving both ByRef flags as the caller passed
        ' them.
        If IsDate(strDOB) = False Then Exit Sub
        ' .Date drops any time part so only calendar days are compared; CDate parses with the
        ' current culture, and an unparsable start date raises and goes to the handler.
        dtAYBegin = CDate(strAYBegionDate).Date
        dtDOB = CDate(strDOB).Date

        ' The test is inclusive: a person born exactly 61 years before the start date is senior,
        ' while one born a day later is not.
        If dtDOB <= dtAYBegin.AddYears(-61) Then
            blnSenior = True
        Else
            blnSenior = False
        End If

        ' Both flags are set independently, so anyone who is super senior is also senior.
        If dtDOB <= dtAYBegin.AddYears(-81) Then
            blnSuperSenior = True
        Else
            blnSuperSenior = False
        End If


CATCH_EXIT:
        Exit Sub

ErrHandler:
        MsgBox("Error : GalreRen TDS -" & Err.Description)
        Resume CATCH_EXIT

    End Sub


    Public Sub CheckChallanBankMasterTable()
        '8/13/2011 9:56:38 AM -Sat Aug 13,2011 
        Dim strSqlMaster As String, strTableName As String      'strTableName='TDS_ChallanBankMaster'
        Dim sdrGeneral As SqlClient.SqlDataReader, cmdGeneral As SqlClient.SqlCommand

        On Error GoTo ErrHandler

        strTableName = "TDS_ChallanBankMaster"

        If blnIsMySql = False Then
            'Sql Server
            DataGateway.CheckDatabaseConnection()
            ' The name is a constant, so the lookup text is fixed; a row in sys.Tables means the
            ' table already exists.
            strSqlMaster = "Select * from sys.Tables where name ='" & strTableName & "'"

            cmdGeneral = New SqlClient.SqlCommand(strSqlMaster, cnTPTDS)
            sdrGeneral = cmdGeneral.ExecuteReader

            If sdrGeneral.HasRows Then
                ' The reader is closed before leaving so the shared connection is free for later
                ' commands, since a SqlConnection allows only one open reader by default.
                sdrGeneral.Close()
                cmdGeneral = Nothing

                Exit Sub
            Else
                ' Closing the reader here is needed before the CREATE command below can run on the
                ' same connection.
                sdrGeneral.Close()
                cmdGeneral = Nothing

                strSqlMaster = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                                "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                                "[BankBranchName] [nvarchar](max) NULL," & _
                                "[BSRCODE] [nvarchar](10) NULL," & _
                                "[MICRCode] [nvarchar](10) NULL," & _
                                "[IFSCCode] [nvarchar](15) NULL," & _
                                "CONSTRAINT [PK_TDS_ChallanBankMaster] PRIMARY KEY CLUSTERED " & _
                                "(" & _
                                "[ID] ASC" & _
                                ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                                ") ON [PRIMARY]"
            End If
            ' Reached only when the table was missing, because the branch for an existing table
            ' exits early.
            cmdGeneral = New SqlClient.SqlCommand(strSqlMaster, cnTPTDS)
            cmdGeneral.ExecuteNonQuery()
            cmdGeneral = Nothing

        Else

            'Mysql
            strSqlMaster = "CREATE TABLE If Not EXISTS " & strTableName & "( ID bigint Not NULL AUTO_INCREMENT, " & _
                            "BankBranchName nvarchar(500) NULL, " & _
                            "BSRCODE nvarchar(500) NULL," & _
                            "MICRCode nvarchar(50) NULL," & _
                            "IFSCCode nvarchar(50) NULL," & _
                            "PRIMARY KEY (`ID`));"
            ' MySQL relies on IF NOT EXISTS instead of a lookup and skips CheckDatabaseConnection.
            ' Its column sizes differ from the SQL Server ones: BankBranchName and BSRCODE take
            ' 500 characters, and MICRCode and IFSCCode take 50.
            Connect.RunSqlResumeNext(strSqlMaster)
        End If
CATCH_EXIT:

        Exit Sub

ErrHandler:
        MsgBox("Error at GalreRen TDS: CheckChallanBankMasterTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume CATCH_EXIT
    End Sub

    Public Sub CheckShortDeductionTable()

        'Create Register to keep Short Deduction and Lower Deduction Details.
        '8/13/2011 9:56:38 AM -Sat Aug 13,2011 
        Dim strSqlMaster As String, strTableName As String      'strTableName='TDS_ShortDeductionRegister'
        Dim sdrGeneral As SqlClient.SqlDataReader, cmdGeneral As SqlClient.SqlCommand

        On Error GoTo ErrHandler

        strTableName = "TDS_ShortDeductionRegister"

        If blnIsMySql = False Then
            'Sql Server
            DataGateway.CheckDatabaseConnection()
            strSqlMaster = "Select * from sys.Tables where name ='" & strTableName & "'"

            cmdGeneral = New SqlClient.SqlCommand(strSqlMaster, cnTPTDS)
            sdrGeneral = cmdGeneral.ExecuteReader

            If sdrGeneral.HasRows Then
                sdrGeneral.Close()
                cmdGeneral = Nothing

                Exit Sub
            Else
                sdrGeneral.Close()
                cmdGeneral = Nothing

                ' ValidFrom, ValidTo and DateOfDeclaration are stored as text, so
                ' GetReasonCertificate has to check and parse them with IsDate and CDate.
                strSqlMaster = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                                "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                                "[AssesseeNo] [bigint] NULL," & _
                                "[FY] [nvarchar](10) NULL," & _
                                "[FormType] [nvarchar](20) NULL," & _
                                "[DeclarationCertificate] [nvarchar](50) NULL," & _
                                "[LowerOrNoDeduction] [nvarchar](20) NULL," & _
                                "[DateOfDeclaration] [nvarchar](20) NULL," & _
                                "[ReferenceNo] [nvarchar](50) NULL," & _
                                "[CertNo] [nvarchar](50) NULL," & _
                                "[DeducteeName] [nvarchar](150) NULL," & _
                                "[PAN] [nvarchar](20) NULL," & _
                                "[Section] [nvarchar](max) NULL," & _
                                "[ForAmount] [float] NULL," & _
                                "[LowerRate] [float] NULL," & _
                                "[ValidFrom] [nvarchar](20) NULL," & _
                                "[ValidTo] [nvarchar](20) NULL," & _
                                "[Reason] [nvarchar](max) NULL," & _
                                "[Remark] [nvarchar](max) NULL," & _
                                "CONSTRAINT [PK_TDS_ShortDeductionRegister] PRIMARY KEY CLUSTERED " & _
                                "( [ID] ASC)" & _
                                "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                                ") ON [PRIMARY]"
            End If
            cmdGeneral = New SqlClient.SqlCommand(strSqlMaster, cnTPTDS)
            cmdGeneral.ExecuteNonQuery()
            cmdGeneral = Nothing

        Else

            'Mysql
            strSqlMaster = "CREATE TABLE If Not EXISTS " & strTableName & "(ID bigint Not NULL AUTO_INCREMENT," & _
                            "AssesseeNo bigint NULL," & _
                            "FY nvarchar(10) NULL," & _
                            "FormType nvarchar(20) NULL," & _
                            "DeclarationCertificate nvarchar(50) NULL," & _
                            "LowerOrNoDeduction nvarchar(20) NULL," & _
                            "DateOfDeclaration nvarchar(20) NULL," & _
                            "ReferenceNo nvarchar(50) NULL," & _
                            "CertNo nvarchar(50) NULL," & _
                            "DeducteeName nvarchar(150) NULL," & _
                            "PAN nvarchar(20) NULL," & _
                            "Section nvarchar(500) NULL," & _
                            "ForAmount Double NULL," & _
                            "LowerRate Double NULL," & _
                            "ValidFrom nvarchar(20) NULL," & _
                            "ValidTo nvarchar(20) NULL," & _
                            "Reason nvarchar(500) NULL," & _
                            "Remark nvarchar(500) NULL , PRIMARY KEY (`ID`));"
            ' This mirrors the SQL Server schema with Double for the float columns and 500
            ' characters where SQL Server uses max.
            Connect.RunSqlResumeNext(strSqlMaster)
        End If
CATCH_EXIT:

        Exit Sub

ErrHandler:
        MsgBox("Error at GalreRenTDS : CheckShortDeductionTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume CATCH_EXIT
    End Sub

    Public Sub GetReasonCertificate(lnANO As Long, strDeductionDate As String, strForm As String, strFormFY As String, strPAN As String, strSec As String, ByRef strReason As String, ByRef strCertNo As String)
        'Get Reason and Certificate No as per Assessee No / Deductee PAN / Section

        Dim dtShortDeduction As DataTable, strReturnValidFrom As String, strReturnValidTo As String
        Dim strTable As String, strSqlDeduction As String

        On Error GoTo ErrHandler

        DataGateway.CheckDatabaseConnection()
        ' Creating the register first lets the select below return no rows on a fresh database
        ' instead of failing on a missing table.
        CheckShortDeductionTable()

        strTable = "TDS_ShortDeductionRegister"

        ' For 27EQ only the first character of Section is compared, so only a one-character strSec
        ' can match. Other forms compare the last four characters, so a stored Section ending in
        ' 1005 matches strSec 1005. Quotes are doubled in every text value.
        If strForm = "27EQ" Then
            'Check nothing deducted for ANO/ Entry Date between Valid From and Valid To in 27EQ Form Entries/ Deductee PAN/ Section No
            strSqlDeduction = "Select * From " & strTable & " Where  AssesseeNo =" & lnANO & " And FY ='" & Replace(strFormFY, "'", "''") & "' And FormType ='" & Replace(strForm, "'", "''") & "' And PAN ='" & Replace(strPAN, "'", "''") & "' And Left(Section,1)= '" & Replace(strSec, "'", "''") & "'"

        Else
            'Check nothing deducted for ANO/ Entry Date between Valid From and Valid To in Form No.26Q /24Q Payment Entries/ Deductee PAN/ Section No
            strSqlDeduction = "Select * From " & strTable & " Where  AssesseeNo =" & lnANO & " And FY ='" & Replace(strFormFY, "'", "''") & "' And PAN ='" & Replace(strPAN, "'", "''") & "' And FormType ='" & Replace(strForm, "'", "''") & "'  And Right(Section,4)= '" & Replace(strSec, "'", "''") & "'"
        End If

        ' Clearing the outputs before the query means no match, a date outside the range, or an
        ' unparsable date all return empty strings.
        strReason = ""
        strCertNo = ""
        dtShortDeduction = Connect.GetTable(strSqlDeduction)
        ' Only the first row is read; the query has no ORDER BY, so with several matching rows the
        ' database decides which one is used.
        If dtShortDeduction.Rows.Count > 0 Then
            strReturnValidFrom = dtShortDeduction.Rows(0)("ValidFrom").ToString
            strReturnValidTo = dtShortDeduction.Rows(0)("ValidTo").ToString
            ' A record missing either validity date applies without any date check.
            If strReturnValidFrom = "" Or strReturnValidTo = "" Then
                ' Reason is cut to its first character, the form GetTDSTCSRate compares against
                ' "C".
                strReason = Left(dtShortDeduction.Rows(0)("Reason").ToString, 1)
                strCertNo = dtShortDeduction.Rows(0)("CertNo").ToString.Trim
                Exit Sub
            Else
                ' If any of the three texts is not a date, the outputs stay empty.
                If IsDate(strReturnValidFrom) And IsDate(strReturnValidTo) And IsDate(strDeductionDate) Then
                    ' Both ends are inclusive: a deduction dated the same day as ValidFrom or
                    ' ValidTo matches.
                    If CDate(strDeductionDate) >= CDate(strReturnValidFrom) And CDate(strDeductionDate) <= CDate(strReturnValidTo) Then
                        strReason = Left(dtShortDeduction.Rows(0)("Reason").ToString, 1)
                        strCertNo = dtShortDeduction.Rows(0)("CertNo").ToString.Trim
                    Else
                        strReason = ""
                        strCertNo = ""
                    End If
                End If
            End If

        End If
CATCH_EXIT:

        Exit Sub

ErrHandler:
        MsgBox("Error at GalreRen TDS: CheckChallanBankMasterTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume CATCH_EXIT

    End Sub

End Module
