' Prints and stores a Form 49A record. Populate49A copies the entry controls onto
' Report.ReportToView. SaveForm49A copies the same controls into one row of TDS_Form49A, chosen by
' lblID, and submits that row through Connect.UpdateDataSet. checkForm49ATable makes sure the
' table and its later columns exist, with SQL Server or MySQL statements, which SaveForm49A and
' FillCombo need before they can select from it. Choice groups are read as ElseIf chains, so in
' each group only the first ticked box counts, in both the printed and the saved output. After a
' first insert, FillCombo rebinds cboPendingPAN to the assessee's saved rows.
Imports System.Data.SqlClient
Partial Friend Class frmForm49A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is saved here; this only fills the report. Free text goes through putValues with the
    ''' control's text, two numbers and the prefix "txt". A choice is shown by setting a named
    ''' report object to the marker string "ü" through Report.SetCrText, and a name whose object is
    ''' not set stays as the report has it.
    ''' </summary>
    Private Sub Populate49A()
        ' With Resume Next, a call that raises an error is passed over and the next field is still
        ' filled. One failing field therefore leaves the rest of the report populated, and no
        ' message is shown.
        On Error Resume Next
        putValues(Report.ReportToView, txtAreaCode.Text, 1114, "txt", 1112)
        putValues(Report.ReportToView, txtAOType.Text, 1116, "txt", 1115)
        putValues(Report.ReportToView, txtRangeCode.Text, 1119, "txt", 1117)
        putValues(Report.ReportToView, txtAONo.Text, 1123, "txt", 1120)
        ' Only the first ticked prefix box in this chain is marked; with none ticked, no prefix
        ' object is set. Example: chkPrefix2 and chkPrefix3 both ticked sets only txtPrefix1,
        ' because the chain stops at chkPrefix2.
        If chkPrefix1.Checked Then
            Report.SetCrText(Report.ReportToView, "txtPrefix0", "ü")
        ElseIf chkPrefix2.Checked = True Then
            Report.SetCrText(Report.ReportToView, "txtPrefix1", "ü")
        ElseIf chkPrefix3.Checked = True Then
            Report.SetCrText(Report.ReportToView, "txtPrefix2", "ü")
        ElseIf chkPrefix4.Checked = True Then
            Report.SetCrText(Report.ReportToView, "txtPrefix3", "ü")
        End If
        putValues(Report.ReportToView, txtLastName.Text, 25, "txt", 1)
        putValues(Report.ReportToView, txtFirstName.Text, 60, "txt", 36)
        putValues(Report.ReportToView, txtMiddleName.Text, 86, "txt", 62)
        putValues(Report.ReportToView, txtAbbreviation.Text, 2077, "txt", 2000)
        ' The other-name prefix and names are printed only under the Yes branch. With No or
        ' neither ticked, whatever is typed in those boxes stays off the report, although
        ' SaveForm49A still stores it.
        If chkOtherNameYes.Checked Then
            Report.SetCrText(Report.ReportToView, "txtOtherNameY", "ü")
            If chkOtherPrefix1.Checked Then
                Report.SetCrText(Report.ReportToView, "txtOtherPrefix0", "ü")
            ElseIf chkOtherPrefix2.Checked Then
                Report.SetCrText(Report.ReportToView, "txtOtherPrefix1", "ü")
            ElseIf chkOtherPrefix3.Checked Then
                Report.SetCrText(Report.ReportToView, "txtOtherPrefix2", "ü")
            ElseIf chkOtherPrefix4.Checked Then
                Report.SetCrText(Report.ReportToView, "txtOtherPrefix3", "ü")
            End If
            putValues(Report.ReportToView, txtOthLastName.Text, 141, "txt", 117)
            putValues(Report.ReportToView, txtOthFirstName.Text, 166, "txt", 142)
            putValues(Report.ReportToView, txtOthMiddleName.Text, 191, "txt", 167)
        ElseIf chkOtherNameNo.Checked Then
            Report.SetCrText(Report.ReportToView, "txtOtherNameN", "ü")
        End If
        ' With neither male nor female ticked, no sex marker is set on the report.
        If chkSexMale.Checked Then
            Report.SetCrText(Report.ReportToView, "txtSexMale", "ü")
        ElseIf chkSexFemale.Checked Then
            Report.SetCrText(Report.ReportToView, "txtSexFemale", "ü")
        End If
        putValues(Report.ReportToView, mskDOB.Text, 802, "txt", 795)

        putValues(Report.ReportToView, txtFatherLastName.Text, 226, "txt", 202)
        putValues(Report.ReportToView, txtFatherFirstName.Text, 251, "txt", 227)
        putValues(Report.ReportToView, txtFatherMiddleName.Text, 276, "txt", 252)
        ' When chkOldForm is ticked, the mother's names and the father/mother marker are left off
        ' the report; only the father's name lines above are printed.
        If chkOldForm.Checked = False Then
            putValues(Report.ReportToView, txtMotherLastName.Text, 6225, "txt", 6201)
            putValues(Report.ReportToView, txtMotherFirstName.Text, 6250, "txt", 6226)
            putValues(Report.ReportToView, txtMotherMiddleName.Text, 6275, "txt", 6251)
            ' If both boxes are ticked, the father's marker wins because it is tested first.
            If chkFathersName.Checked Then
                Report.SetCrText(Report.ReportToView, "txtFather", "ü")
            ElseIf chkMothersName.Checked Then
                Report.SetCrText(Report.ReportToView, "txtMother", "ü")
            End If
        End If
        putValues(Report.ReportToView, txtResFlat.Text, 310, "txt", 286)
        putValues(Report.ReportToView, txtResPremises.Text, 353, "txt", 329)
        putValues(Report.ReportToView, txtResPO.Text, 396, "txt", 372)
        putValues(Report.ReportToView, txtResTaluka.Text, 439, "txt", 415)
        putValues(Report.ReportToView, txtResDist.Text, 481, "txt", 458)
        ' The state goes whole into one named report object instead of through putValues. The
        ' office state (txtState1) and the representative's state (txt1086) are handled the same
        ' way.
        Report.SetCrText(Report.ReportToView, "txtState", txtResState.Text)
        putValues(Report.ReportToView, txtResPIN.Text, 500, "txt", 495)
        ' The country is the fixed text INDIA for both the residence and the office block; no
        ' control is read for it.
        Report.SetCrText(Report.ReportToView, "txtCountry", "INDIA")
        putValues(Report.ReportToView, txtOfficeName.Text, 525, "txt", 501)
        putValues(Report.ReportToView, txtOffFlat.Text, 568, "txt", 544)
        putValues(Report.ReportToView, txtOffPremises.Text, 611, "txt", 587)
        putValues(Report.ReportToView, txtOffPO.Text, 654, "txt", 630)
        putValues(Report.ReportToView, txtOffTaluka.Text, 697, "txt", 673)
        putValues(Report.ReportToView, txtOffDist.Text, 740, "txt", 716)
        Report.SetCrText(Report.ReportToView, "txtState1", txtOffState.Text)
        putValues(Report.ReportToView, txtOffPIN.Text, 758, "txt", 752)
        Report.SetCrText(Report.ReportToView, "txtCountry1", "INDIA")
        ' With neither communication-address option chosen, neither marker is set.
        If optCommAddr1.Checked Then
            Report.SetCrText(Report.ReportToView, "txtCommAddrRes", "ü")
        ElseIf optCommAddr2.Checked Then
            Report.SetCrText(Report.ReportToView, "txtCommAddrOff", "ü")

        End If
        ' Country code, STD code and phone number each go to their own putValues call, in that
        ' order, while the email goes whole to txtemail.
        putValues(Report.ReportToView, txtCountryCode.Text, 781, "txt", 779)
        putValues(Report.ReportToView, txtSTDCode.Text, 765, "txt", 759)
        putValues(Report.ReportToView, txtPhone.Text, 778, "txt", 766)
        Report.SetCrText(Report.ReportToView, "txtemail", txtEmail.Text)
        ' Only the first ticked status box is marked. The report object names do not all follow
        ' the box names: chkGovernment sets txtGovernment and chkTrusts sets txtAOPTrustTick.
        If chkIndividual.Checked Then
            Report.SetCrText(Report.ReportToView, "txtIndividualTick", "ü")
        ElseIf chkHUF.Checked Then
            Report.SetCrText(Report.ReportToView, "txtHUFTick", "ü")
        ElseIf chkCompany.Checked Then
            Report.SetCrText(Report.ReportToView, "txtCompanyTick", "ü")
        ElseIf chkPartnershipFirm.Checked Then
            Report.SetCrText(Report.ReportToView, "txtFirmTick", "ü")
        ElseIf chkAOP.Checked Then
            Report.SetCrText(Report.ReportToView, "txtAOPTick", "ü")
        ElseIf chkLtdPartnership.Checked Then
            Report.SetCrText(Report.ReportToView, "txtLLPTick", "ü")
        ElseIf chkBOI.Checked Then
            Report.SetCrText(Report.ReportToView, "txtBOITick", "ü")
        ElseIf chkLocalAuthority.Checked Then
            Report.SetCrText(Report.ReportToView, "txtLocalAuthTick", "ü")
        ElseIf chkAJP.Checked Then
            Report.SetCrText(Report.ReportToView, "txtAJPTick", "ü")
        ElseIf chkGovernment.Checked Then
            Report.SetCrText(Report.ReportToView, "txtGovernment", "ü")
        ElseIf chkTrusts.Checked Then
            Report.SetCrText(Report.ReportToView, "txtAOPTrustTick", "ü")
        End If
        putValues(Report.ReportToView, txtRegNo.Text, 116, "txt", 87)
        putValues(Report.ReportToView, txtAdharCardNumber.Text, 3011, "txt", 3000)
        ' Income sources are separate If blocks rather than a chain, so any number of them can be
        ' marked at once. Each report object here has the same name as its check box.
        If chkSalary.Checked Then
            Report.SetCrText(Report.ReportToView, "chkSalary", "ü")
        End If
        If chkBusiness.Checked Then
            Report.SetCrText(Report.ReportToView, "chkBusiness", "ü")
        End If
        If chkHouse.Checked Then
            Report.SetCrText(Report.ReportToView, "chkHouse", "ü")
        End If
        If chkCapitalGain.Checked Then
            Report.SetCrText(Report.ReportToView, "chkCapitalGain", "ü")
        End If
        If chkOtherSource.Checked Then
            Report.SetCrText(Report.ReportToView, "chkOtherSource", "ü")
        End If
        If chkNoIncone.Checked Then
            Report.SetCrText(Report.ReportToView, "chkNoIncone", "ü")
        End If
        putValues(Report.ReportToView, cboBussCode.Text, 888, "txt", 887)
        ' Representative prefix: as with the applicant's prefix, only the first ticked box is
        ' marked.
        If chkRepPrefix1.Checked Then
            Report.SetCrText(Report.ReportToView, "txtRepPrefix", "ü")

        ElseIf chkRepPrefix2.Checked Then
            Report.SetCrText(Report.ReportToView, "txtRepPrefix1", "ü")

        ElseIf chkRepPrefix3.Checked Then
            Report.SetCrText(Report.ReportToView, "txtRepPrefix2", "ü")

        ElseIf chkRepPrefix4.Checked Then

            Report.SetCrText(Report.ReportToView, "txtRepPrefix3", "ü")

        End If
        putValues(Report.ReportToView, txtRepLastName.Text, 827, "txt", 803)
        putValues(Report.ReportToView, txtRepFirstName.Text, 853, "txt", 829)
        putValues(Report.ReportToView, txtRepMiddleName.Text, 878, "txt", 854)
        putValues(Report.ReportToView, txtRepFlat.Text, 913, "txt", 889)
        putValues(Report.ReportToView, txtRepPremises.Text, 956, "txt", 932)
        putValues(Report.ReportToView, txtRepPO.Text, 999, "txt", 975)
        putValues(Report.ReportToView, txtRepTaluka.Text, 1042, "txt", 1018)
        putValues(Report.ReportToView, txtRepDist.Text, 1085, "txt", 1061)
        Report.SetCrText(Report.ReportToView, "txt1086", txtRepState.Text)
        putValues(Report.ReportToView, txtRepPIN.Text, 1092, "txt", 1087)

        ' Proof choices and the signing lines are printed from the combo or text box text as it
        ' stands, each to one named object.
        Report.SetCrText(Report.ReportToView, "txtProofIdentity", cboProofIdentity.Text)
        Report.SetCrText(Report.ReportToView, "txtProofAddress", cboProofAddress.Text)
        Report.SetCrText(Report.ReportToView, "txtProofOfDOB", cboDOBProof.Text)
        Report.SetCrText(Report.ReportToView, "txtApplicant", txtName.Text)
        Report.SetCrText(Report.ReportToView, "txtCapacity", txtCapacity.Text)
        Report.SetCrText(Report.ReportToView, "txtPLACE", txtPlace.Text)
        putValues(Report.ReportToView, mskVerifyDate.Text, 1111, "txt", 1104)
    End Sub

    ''' <summary>
    ''' Makes sure TDS_Form49A exists with every column SaveForm49A writes. TaxPro_TDS.blnIsMySql
    ''' picks SQL Server or MySQL syntax. An existing table gets its later columns added, and a
    ''' missing one is created with all columns plus an auto-numbered ID key, which SaveForm49A
    ''' never assigns. An error before either Resume Next point shows a message naming this
    ''' procedure and ends the call.
    ''' </summary>
    Private Sub checkForm49ATable()
        On Error GoTo L1
        Dim strSQL As String
        ' The same name is used for both dialects and, on SQL Server, for the primary key
        ' constraint, giving PK_TDS_Form49A.
        Dim strTableName As String = "TDS_Form49A"

        If TaxPro_TDS.blnIsMySql = False Then
            DataGateway.CheckDatabaseConnection()
            ' On SQL Server, existence is read from sys.Tables by table name alone; any returned
            ' row counts as the table being present.
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim objData As SqlDataReader = Connect.GetReader(strSQL)
            If objData.HasRows = True Then
                'table exists chk/add column here
                objData.Close()
                ' The reader is closed before any other statement runs. From here, Resume Next
                ' replaces the L1 handler for the rest of this call, so the ALTERs below never
                ' reach the message box.
                On Error Resume Next
                ' Each ALTER adds one column. On a table that already has that column, the
                ' statement raises an error, which is passed over, so all four can run on every
                ' call and only missing columns are added.
                strSQL = "Alter Table [TDS_Form49A] Add [AadharId] [nvarchar](50) NULL"
                Connect.RunSqlResumeNext(strSQL)
                strSQL = "Alter Table [TDS_Form49A] Add [AadharName] [nvarchar](max) NULL"
                Connect.RunSqlResumeNext(strSQL)
                strSQL = "Alter Table [TDS_Form49A] Add [Capacity] [nvarchar](500) NULL"
                Connect.RunSqlResumeNext(strSQL)
                strSQL = "Alter Table [TDS_Form49A] Add [MotherIsSingleParent] [nvarchar](5) NULL"
                Connect.RunSqlResumeNext(strSQL)
                ' Leaving here skips the L0/L1 block, so an update of an existing table ends
                ' without any message.
                Exit Sub
            Else
                ' Every column SaveForm49A assigns is declared below, and the names must match its
                ' Item names exactly or that assignment fails. AY and Citizen are declared but not
                ' written there. ID is IDENTITY(1,1), so the server numbers rows from 1.
                objData.Close()
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
                "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                "[AssesseeNo] [bigint] NULL," &
                "[AY] [nvarchar](50) NULL," &
                "[AreaCode] [nvarchar](50) NULL," &
                "[AOType] [nvarchar](50) NULL," &
                "[RangeCode] [nvarchar](50) NULL," &
                "[AONo] [nvarchar](50) NULL," &
                "[NamePrefix] [nvarchar](100) NULL," &
                "[LastName] [nvarchar](max) NULL," &
                "[FirstName] [nvarchar](max) NULL," &
                "[MiddleName] [nvarchar](max) NULL," &
                "[CardName] [nvarchar](max) NULL," &
                "[AadharCardNumber] [nvarchar](50) NULL," &
                "[AadharId] [nvarchar](50) NULL," &
                "[AadharName] [nvarchar](max) NULL," &
                "[OthName] [nvarchar](100) NULL," &
                "[OthNamePrefix] [nvarchar](100) NULL," &
                "[OthLastName] [nvarchar](max) NULL," &
                "[OthFirstName] [nvarchar](max) NULL," &
                "[OthMiddleName] [nvarchar](max) NULL," &
                "[FatherLastName] [nvarchar](max) NULL," &
                "[FatherFirstName] [nvarchar](max) NULL," &
                "[FatherMiddleName] [nvarchar](max) NULL," &
                "[MotherLastName] [nvarchar](max) NULL," &
                "[MotherFirstName] [nvarchar](max) NULL," &
                "[MotherMiddleName] [nvarchar](max) NULL," &
                "[PrintFatherMother] [nvarchar](100) NULL," &
                "[ResFlat] [nvarchar](100) NULL," &
                "[ResPremises] [nvarchar](max) NULL," &
                "[ResPO] [nvarchar](max) NULL," &
                "[ResTaluka] [nvarchar](max) NULL," &
                "[ResDist] [nvarchar](max) NULL," &
                "[ResState] [nvarchar](max) NULL," &
                "[ResPIN] [nvarchar](10) NULL," &
                "[OffName] [nvarchar](max) NULL," &
                "[OffFlat] [nvarchar](100) NULL," &
                "[OffPremises] [nvarchar](max) NULL," &
                "[OffPO] [nvarchar](max) NULL," &
                "[OffTaluka] [nvarchar](max) NULL," &
                "[OffDist] [nvarchar](max) NULL," &
                "[OffState] [nvarchar](max) NULL," &
                "[OffPIN] [nvarchar](10) NULL," &
                "[CommAddr] [nvarchar](100) NULL," &
                "[STDCode] [nvarchar](10) NULL," &
                "[CountryCode] [nvarchar](10) NULL," &
                "[TelNo] [nvarchar](50) NULL," &
                "[EmailID] [nvarchar](max) NULL," &
                "[Sex] [nvarchar](100) NULL," &
                "[Status] [nvarchar](100) NULL," &
                "[DOB] [nvarchar](50) NULL," &
                "[RegNumber] [nvarchar](50) NULL," &
                "[Citizen] [nvarchar](100) NULL," &
                "[SalEmp] [bit] NULL," &
                "[HouseIncome] [bit] NULL," &
                "[BusiIncome] [bit] NULL," &
                "[CapitailIncome] [bit] NULL," &
                "[OtherSourceIncome] [bit] NULL," &
                "[Noincome] [bit] NULL," &
                "[BussCode] [nvarchar](max) NULL," &
                "[RepNamePrefix] [nvarchar](100) NULL," &
                "[RepLastName] [nvarchar](max) NULL," &
                "[RepFirstName] [nvarchar](max) NULL," &
                "[RepMiddleName] [nvarchar](max) NULL," &
                "[RepFlat] [nvarchar](100) NULL," &
                "[RepPremises] [nvarchar](max) NULL," &
                "[RepPO] [nvarchar](max) NULL," &
                "[RepTaluka] [nvarchar](max) NULL," &
                "[RepDist] [nvarchar](max) NULL," &
                "[RepState] [nvarchar](max) NULL," &
                "[RepPIN] [nvarchar](10) NULL," &
                "[ProofIdentity] [nvarchar](max) NULL," &
                "[ProofAddr] [nvarchar](max) NULL," &
                "[ProofDOB] [nvarchar](max) NULL," &
                "[Name] [nvarchar](max) NULL," &
                "[VerifyDate] [nvarchar](10) NULL," &
                "[MotherIsSingleParent] [nvarchar](5) NULL," &
                "[Capacity] [nvarchar](500) NULL," &
                "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED " &
                "( [ID] Asc )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                Connect.RunSql(strSQL)
            End If
        Else
            ' On MySQL, existence is checked in information_schema within the schema named by
            ' TaxPro_TDS.strMySQLDBname. A non-empty table name in the result means the table is
            ' present.
            strSQL = "SELECT Table_name from information_schema.tables  Where table_schema = '" & TaxPro_TDS.strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName & "' "
            If Connect.Getsqlvalue(strSQL, Nothing).ToString <> "" Then
                ' As on SQL Server, errors from adding columns that already exist are passed over
                ' from here to the end of the call.
                On Error Resume Next
                ' MySQL uses ADD COLUMN with unbracketed names, and AadharName is nvarchar(500)
                ' here against nvarchar(max) on SQL Server.
                strSQL = "Alter Table TDS_Form49A Add COLUMN AadharId nvarchar(50) NULL"
                Connect.RunSql(strSQL)
                strSQL = "Alter Table TDS_Form49A Add COLUMN AadharName nvarchar(500) NULL"
                Connect.RunSql(strSQL)
                strSQL = "Alter Table TDS_Form49A Add COLUMN Capacity nvarchar(500) NULL"
                Connect.RunSql(strSQL)
                strSQL = "Alter Table TDS_Form49A Add COLUMN MotherIsSingleParent nvarchar(5) NULL"
                Connect.RunSql(strSQL)
                ' A table made before held these flags as bit, which takes no "True" and comes back
                ' as a number; tinyint(1) keeps their ticks (see the CREATE below).
                strSQL = "Alter Table TDS_Form49A MODIFY HouseIncome tinyint(1) NULL, MODIFY BusiIncome tinyint(1) NULL, MODIFY CapitailIncome tinyint(1) NULL, MODIFY OtherSourceIncome tinyint(1) NULL, MODIFY Noincome tinyint(1) NULL"
                Connect.RunSql(strSQL)
                ' clsCreateTable.AddAutoIcrementinID runs on both MySQL paths, after the ALTERs
                ' here and after the CREATE below, but never on SQL Server, where IDENTITY is set
                ' in the CREATE itself.
                clsCreateTable.AddAutoIcrementinID(strTableName)
                Exit Sub
            Else

                ' IF NOT EXISTS makes this a no-op when the table is already there. Text columns
                ' are nvarchar(500) here, where the SQL Server table uses nvarchar(max). SalEmp is
                ' bit, read back as the number 1 that the load compares with; the other income flags
                ' are tinyint(1), read back as Booleans equal to the load's "True".
                strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                "ID bigint NOT NULL AUTO_INCREMENT," &
                "AssesseeNo bigint NULL," &
                "AY nvarchar(50) NULL," &
                "AreaCode nvarchar(50) NULL," &
                "AOType nvarchar(50) NULL," &
                "RangeCode nvarchar(50) NULL," &
                "AONo nvarchar(50) NULL," &
                "NamePrefix nvarchar(100) NULL," &
                "LastName nvarchar(500) NULL," &
                "FirstName nvarchar(500) NULL," &
                "MiddleName nvarchar(500) NULL," &
                "CardName nvarchar(500) NULL," &
                "AadharCardNumber nvarchar(50) NULL," &
                "AadharId nvarchar(50) NULL," &
                "AadharName nvarchar(500) NULL," &
                "OthName nvarchar(100) NULL," &
                "OthNamePrefix nvarchar(100) NULL," &
                "OthLastName nvarchar(500) NULL," &
                "OthFirstName nvarchar(500) NULL," &
                "OthMiddleName nvarchar(500) NULL," &
                "FatherLastName nvarchar(500) NULL," &
                "FatherFirstName nvarchar(500) NULL," &
                "FatherMiddleName nvarchar(500) NULL," &
                "MotherLastName nvarchar(500) NULL," &
                "MotherFirstName nvarchar(500) NULL," &
                "MotherMiddleName nvarchar(500) NULL," &
                "PrintFatherMother nvarchar(100) NULL," &
                "ResFlat nvarchar(100) NULL," &
                "ResPremises nvarchar(500) NULL," &
                "ResPO nvarchar(500) NULL," &
                "ResTaluka nvarchar(500) NULL," &
                "ResDist nvarchar(500) NULL," &
                "ResState nvarchar(500) NULL," &
                "ResPIN nvarchar(10) NULL," &
                "OffName nvarchar(500) NULL," &
                "OffFlat nvarchar(100) NULL," &
                "OffPremises nvarchar(500) NULL," &
                "OffPO nvarchar(500) NULL," &
                "OffTaluka nvarchar(500) NULL," &
                "OffDist nvarchar(500) NULL," &
                "OffState nvarchar(500) NULL," &
                "OffPIN nvarchar(10) NULL," &
                "CommAddr nvarchar(100) NULL," &
                "STDCode nvarchar(10) NULL," &
                "CountryCode nvarchar(10) NULL," &
                "TelNo nvarchar(50) NULL," &
                "EmailID nvarchar(500) NULL," &
                "Sex nvarchar(100) NULL," &
                "Status nvarchar(100) NULL," &
                "DOB nvarchar(50) NULL," &
                "RegNumber nvarchar(50) NULL," &
                "Citizen nvarchar(100) NULL," &
                "SalEmp bit NULL," &
                "HouseIncome tinyint(1) NULL," &
                "BusiIncome tinyint(1) NULL," &
                "CapitailIncome tinyint(1) NULL," &
                "OtherSourceIncome tinyint(1) NULL," &
                "Noincome tinyint(1) NULL," &
                "BussCode nvarchar(500) NULL," &
                "RepNamePrefix nvarchar(100) NULL," &
                "RepLastName nvarchar(500) NULL," &
                "RepFirstName nvarchar(500) NULL," &
                "RepMiddleName nvarchar(500) NULL," &
                "RepFlat nvarchar(100) NULL," &
                "RepPremises nvarchar(500) NULL," &
                "RepPO nvarchar(500) NULL," &
                "RepTaluka nvarchar(500) NULL," &
                "RepDist nvarchar(500) NULL," &
                "RepState nvarchar(500) NULL," &
                "RepPIN nvarchar(10) NULL," &
                "ProofIdentity nvarchar(500) NULL," &
                "ProofAddr nvarchar(500) NULL," &
                "ProofDOB nvarchar(500) NULL," &
                "Name nvarchar(500) NULL," &
                "VerifyDate nvarchar(10) NULL,MotherIsSingleParent nvarchar(5) NULL ," &
                "Capacity nvarchar(500) NULL," &
                "PRIMARY KEY (`ID`));"
                ' RunSqlResumeNext is used for the CREATE, so a failure here does not stop the
                ' call before the ID step below.
                Connect.RunSqlResumeNext(strSQL)

                clsCreateTable.AddAutoIcrementinID(strTableName)

            End If
        End If
L0:
        Exit Sub
' The handler shows Err.Description with the procedure name; Resume L0 then clears the error and
' leaves through Exit Sub.
L1:
        MsgBox("Error at frmForm49A : checkForm49ATable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Writes the form into TDS_Form49A. The row whose ID is in lblID is loaded and edited, or a
    ''' new row is built when none matches. Every control is copied into its named column, and the
    ''' table goes to Connect.UpdateDataSet with the same SELECT. The success message appears only
    ''' after that call returns True.
    ''' </summary>
    Private Sub SaveForm49A()
        On Error GoTo L1
        Dim strSQL As String
        Dim objDataTable As New DataTable
        Dim objNewRow As DataRow
        Dim blnNewRow As Boolean = False

        ' CardName comes from this box and is what FillCombo shows in cboPendingPAN, so a record
        ' is not saved without it.
        If txtAbbreviation.Text = "" Then
            MessageBox.Show("Abbrevation should not be blank")
            Exit Sub
        End If

        ' Val turns lblID into a number, and empty or non-numeric text gives 0. Example: lblID
        ' "17" gives "Select * From TDS_Form49A Where ID = 17", while "" gives "ID = 0". This same
        ' string is passed to UpdateDataSet later, so strSQL must not be reassigned in between.
        strSQL = "Select * From TDS_Form49A Where ID = " & Val(lblID.Text).ToString & ""
        objDataTable = Connect.GetTable(strSQL)
        ' No match: a detached row is built from the result's columns. It is attached to the table
        ' only at the end, once every column is filled.
        If objDataTable.Rows.Count = 0 Then
            objNewRow = objDataTable.NewRow
        Else
            If lblID.Text = "" Then
                objNewRow = objDataTable.NewRow
            Else
                ' An existing row is edited in place, so the DataTable tracks it as modified and
                ' it is not added again below.
                objNewRow = objDataTable.Rows(0)
            End If
        End If
        ' The assessee number is stored through Val as well; FillCombo filters saved rows by this
        ' value, so it decides which list the record appears in.
        objNewRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        objNewRow.Item("AreaCode") = txtAreaCode.Text
        objNewRow.Item("AOType") = txtAOType.Text
        objNewRow.Item("RangeCode") = txtRangeCode.Text
        objNewRow.Item("AONo") = txtAONo.Text

        ' Only the first ticked prefix is stored, as text. With none ticked, NamePrefix is left
        ' alone: it keeps its old value on an existing row and stays null on a new one. Example:
        ' chkPrefix2 ticked stores "Smt.". The other choice groups below follow the same rule.
        If chkPrefix1.Checked = True Then
            objNewRow.Item("NamePrefix") = "Shri"

        ElseIf chkPrefix2.Checked = True Then

            objNewRow.Item("NamePrefix") = "Smt."

        ElseIf chkPrefix3.Checked = True Then

            objNewRow.Item("NamePrefix") = "Kumari"

        ElseIf chkPrefix4.Checked = True Then

            objNewRow.Item("NamePrefix") = "M/s"

        End If
        objNewRow.Item("LastName") = txtLastName.Text
        objNewRow.Item("FirstName") = txtFirstName.Text
        objNewRow.Item("MiddleName") = txtMiddleName.Text
        objNewRow.Item("CardName") = txtAbbreviation.Text
        objNewRow.Item("AadharCardNumber") = txtAdharCardNumber.Text
        objNewRow.Item("AadharId") = txtAadharId.Text
        objNewRow.Item("AadharName") = txtAadharName.Text
        objNewRow.Item("Capacity") = txtCapacity.Text
        ' OthName records the Yes/No choice as text; with neither ticked, the column is not
        ' touched.
        If chkOtherNameYes.Checked = True Then

            objNewRow.Item("OthName") = "Yes"

        ElseIf chkOtherNameNo.Checked = True Then

            objNewRow.Item("OthName") = "No"
        End If


        ' The other-name prefix and names are stored whatever OthName holds, unlike the print
        ' path, which uses them only under Yes.
        If chkOtherPrefix1.Checked = True Then

            objNewRow.Item("OthNamePrefix") = "Shri"

        ElseIf chkOtherPrefix2.Checked = True Then

            objNewRow.Item("OthNamePrefix") = "Smt."

        ElseIf chkOtherPrefix3.Checked = True Then

            objNewRow.Item("OthNamePrefix") = "Kumari"

        ElseIf chkOtherPrefix4.Checked = True Then


            objNewRow.Item("OthNamePrefix") = "M/s"

        End If

        ' MotherIsSingleParent is stored as "Yes" or "No" text, in the nvarchar(5) column that
        ' checkForm49ATable adds.
        If chkMotherIsSingleParentYes.Checked Then
            objNewRow.Item("MotherIsSingleParent") = "Yes"
        ElseIf chkMotherIsSingleParentNo.Checked Then
            objNewRow.Item("MotherIsSingleParent") = "No"
        End If
        objNewRow.Item("OthLastName") = txtOthLastName.Text
        objNewRow.Item("OthFirstName") = txtOthFirstName.Text
        objNewRow.Item("OthMiddleName") = txtOthMiddleName.Text
        objNewRow.Item("FatherLastName") = txtFatherLastName.Text
        objNewRow.Item("FatherFirstName") = txtFatherFirstName.Text
        objNewRow.Item("FatherMiddleName") = txtFatherMiddleName.Text
        ' The mother's names are stored regardless of chkOldForm, which only affects printing.
        objNewRow.Item("MotherLastName") = txtMotherLastName.Text
        objNewRow.Item("MotherFirstName") = txtMotherFirstName.Text
        objNewRow.Item("MotherMiddleName") = txtMotherMiddleName.Text
        ' PrintFatherMother keeps the full phrase of the chosen option, with the father's option
        ' tested first.
        If chkFathersName.Checked Then
            objNewRow.Item("PrintFatherMother") = "Father's Name"
        ElseIf chkMothersName.Checked Then
            objNewRow.Item("PrintFatherMother") = "Mother's Name"
        End If

        objNewRow.Item("ResFlat") = txtResFlat.Text
        objNewRow.Item("ResPremises") = txtResPremises.Text
        objNewRow.Item("ResPO") = txtResPO.Text
        objNewRow.Item("ResTaluka") = txtResTaluka.Text
        objNewRow.Item("ResDist") = txtResDist.Text
        objNewRow.Item("ResState") = txtResState.Text
        objNewRow.Item("ResPIN") = txtResPIN.Text
        objNewRow.Item("OffName") = txtOfficeName.Text
        objNewRow.Item("OffFlat") = txtOffFlat.Text
        objNewRow.Item("OffPremises") = txtOffPremises.Text
        objNewRow.Item("OffPO") = txtOffPO.Text
        objNewRow.Item("OffTaluka") = txtOffTaluka.Text
        objNewRow.Item("OffDist") = txtOffDist.Text
        objNewRow.Item("OffState") = txtOffState.Text
        objNewRow.Item("OffPIN") = txtOffPIN.Text
        ' The communication address is stored as the word Resident or Office rather than as an
        ' option number.
        If optCommAddr1.Checked Then
            objNewRow.Item("CommAddr") = "Resident"
        ElseIf optCommAddr2.Checked Then
            objNewRow.Item("CommAddr") = "Office"
        End If
        objNewRow.Item("STDCode") = txtSTDCode.Text
        objNewRow.Item("CountryCode") = txtCountryCode.Text
        objNewRow.Item("TelNo") = txtPhone.Text
        objNewRow.Item("EmailID") = txtEmail.Text
        ' Three sex choices are stored here, tested in the order male, female, transgender.
        If chkSexMale.Checked Then
            objNewRow.Item("Sex") = "Male"
        ElseIf chkSexFemale.Checked Then
            objNewRow.Item("Sex") = "Female"
        ElseIf chkTransgender.Checked Then
            objNewRow.Item("Sex") = "Transgender"
        End If
        ' Status is stored as the long text of the first ticked status box, in the same order as
        ' the print path tests them.
        If chkIndividual.Checked Then

            objNewRow.Item("Status") = "Individual"

        ElseIf chkHUF.Checked Then

            objNewRow.Item("Status") = "Hindu Undivided Family"

        ElseIf chkCompany.Checked Then

            objNewRow.Item("Status") = "Company"

        ElseIf chkPartnershipFirm.Checked Then

            objNewRow.Item("Status") = "Partnership Firm"

        ElseIf chkAOP.Checked Then

            objNewRow.Item("Status") = "Association of Person"

        ElseIf chkLtdPartnership.Checked Then

            objNewRow.Item("Status") = "Limited Liability Partnership"

        ElseIf chkBOI.Checked Then

            objNewRow.Item("Status") = "Body of Individuals"

        ElseIf chkLocalAuthority.Checked Then

            objNewRow.Item("Status") = "Local Authority"

        ElseIf chkAJP.Checked Then

            objNewRow.Item("Status") = "Artificial Juridicial Person"

        ElseIf chkGovernment.Checked Then

            objNewRow.Item("Status") = "Government"

        ElseIf chkTrusts.Checked Then

            objNewRow.Item("Status") = "Truts"

        End If

        ' Each income flag is written from its box: True when ticked and False when not, on a new
        ' row and on an existing one.
        objNewRow.Item("SalEmp") = chkSalary.Checked
        objNewRow.Item("BusiIncome") = chkBusiness.Checked
        objNewRow.Item("HouseIncome") = chkHouse.Checked
        objNewRow.Item("CapitailIncome") = chkCapitalGain.Checked
        objNewRow.Item("OtherSourceIncome") = chkOtherSource.Checked
        objNewRow.Item("Noincome") = chkNoIncone.Checked
        ' DOB and VerifyDate below are stored as the masked boxes' text, not as dates; the columns
        ' are text.
        objNewRow.Item("DOB") = mskDOB.Text
        objNewRow.Item("RegNumber") = txtRegNo.Text
        objNewRow.Item("BussCode") = cboBussCode.Text
        If chkRepPrefix1.Checked = True Then

            objNewRow.Item("RepNamePrefix") = "Shri"

        ElseIf chkRepPrefix2.Checked = True Then

            objNewRow.Item("RepNamePrefix") = "Smt."

        ElseIf chkRepPrefix3.Checked = True Then

            objNewRow.Item("RepNamePrefix") = "Kumari"

        ElseIf chkRepPrefix4.Checked = True Then

            objNewRow.Item("RepNamePrefix") = "M/s"

        End If
        objNewRow.Item("RepLastName") = txtRepLastName.Text
        objNewRow.Item("RepFirstName") = txtRepFirstName.Text
        objNewRow.Item("RepMiddleName") = txtRepMiddleName.Text
        objNewRow.Item("RepFlat") = txtRepFlat.Text
        objNewRow.Item("RepPremises") = txtRepPremises.Text
        objNewRow.Item("RepPO") = txtRepPO.Text
        objNewRow.Item("RepTaluka") = txtRepTaluka.Text
        objNewRow.Item("RepDist") = txtRepDist.Text
        objNewRow.Item("RepState") = txtRepState.Text
        objNewRow.Item("RepPIN") = txtRepPIN.Text
        objNewRow.Item("ProofIdentity") = cboProofIdentity.Text
        objNewRow.Item("ProofAddr") = cboProofAddress.Text
        objNewRow.Item("ProofDOB") = cboDOBProof.Text
        objNewRow.Item("Name") = txtName.Text
        objNewRow.Item("VerifyDate") = mskVerifyDate.Text

        ' Only a row built because the query matched nothing is attached, and the flag marks it
        ' for the list refresh below. A row found by ID is already in the table.
        If objDataTable.Rows.Count = 0 Then
            objDataTable.Rows.Add(objNewRow)
            blnNewRow = True
        End If
        ' UpdateDataSet reports its own error and returns False; the save then ends here.
        If Not Connect.UpdateDataSet(strSQL, objDataTable) Then Exit Sub
        ' After an insert, the list is rebuilt from the database and the last entry is selected,
        ' so the fresh record is shown as current.
        If blnNewRow Then
            FillCombo()
            cboPendingPAN.SelectedIndex = cboPendingPAN.Items.Count - 1
        End If

        MsgBox("Data Saved Successfully", MsgBoxStyle.OkOnly)
L0:
        Exit Sub
L1:
        ' The same handler pattern as checkForm49ATable: the error text is shown and the call ends
        ' through L0 without a success message.
        MsgBox("Error at frmForm49A : SaveForm49A " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Binds cboPendingPAN to every saved row whose AssesseeNo matches lblAssesseeNo, showing
    ''' CardName and keeping ID as the value. With no rows, the combo's current data source and
    ''' selection are left untouched.
    ''' </summary>
    Private Sub FillCombo()
        Dim strSQL As String
        Dim objDT As New DataTable

        ' Val makes an empty or non-numeric assessee label read as 0, so rows saved under 0 are
        ' listed in that case.
        strSQL = "Select ID,CardName From TDS_Form49A where AssesseeNo=" & Val(lblAssesseeNo.Text).ToString & ""
        objDT = Connect.GetTable(strSQL)
        If objDT.Rows.Count > 0 Then
            ' The member names are read from the result's own columns, giving the same text as the
            ' literals "CardName" and "ID".
            cboPendingPAN.DisplayMember = objDT.Columns("CardName").ColumnName
            cboPendingPAN.ValueMember = objDT.Columns("ID").ColumnName
            cboPendingPAN.DataSource = objDT
            ' The first entry is selected after binding; SaveForm49A overrides this with the last
            ' entry after an insert.
            cboPendingPAN.SelectedIndex = 0
        End If
    End Sub
End Class
