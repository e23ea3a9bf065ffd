' Creates the TDS_Form49AA table when it is missing, saves the form's answers to one row of it,
' and lists and reopens that assessee's saved rows through cboPendingPAN. checkForm49AATable
' chooses SQL Server or MySQL syntax from blnIsMySql and must run before the first save, since
' both SaveForm49AA and FillCombo query the table by name. SaveForm49AA decides between a new and
' an existing row from lblID. After a new row is written, it refills the list with FillCombo and
' then selects the list's last entry. A list selection clears the form, puts the entry's ID in
' lblID and calls LoadForm49AA, so lblID is the state the save and the selection share.
Imports System.Data.SqlClient
Imports System.Security.Cryptography

Partial Public Class frmForm49AA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes sure TDS_Form49AA exists on whichever database blnIsMySql names; a row already present
    ''' in an existing table is not touched.
    ''' </summary>
    Private Sub checkForm49AATable()
        On Error GoTo PROC_ERR

        Dim sSQL As String
        Dim TableName As String

        ' Each method in this class that reaches Connect calls this first.
        CheckDatabaseConnection()

        TableName = "TDS_Form49AA"
        ' The two engines need different DDL, so each branch builds its own statement; both give
        ' ID as an auto-numbered primary key, so no save ever writes ID itself.
        If blnIsMySql = False Then
            ' The table is looked up by name in the SQL Server catalog; any returned row means it
            ' already exists and nothing is created.
            sSQL = "Select * from sys.Tables where name ='" & TableName & "'"
            Dim drRead As SqlDataReader
            drRead = Connect.GetReader(sSQL)
            ' The reader is closed on both paths, so it is not left open when the CREATE below
            ' runs through Connect.
            If drRead.HasRows Then
                drRead.Close()
            Else
                drRead.Close()
                ' ID starts at 1 and rises by 1, so a saved row never has ID 0 or -1, which the
                ' save relies on to tell a new record from an old one. Every other column is
                ' nullable, so a row can be stored with whole sections of the form unanswered.
                ' AreaCode, AOType, RangeCode, AONo and the PIN columns take at most ten
                ' characters, and Control is a fixed-width nchar(10), which SQL Server pads to ten
                ' characters when it stores a value.
                sSQL = "CREATE TABLE [dbo].[" & TableName & "](" &
                "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                "[AssesseeNo] [bigint] NULL," &
                "[AY] [nvarchar](10) NULL," &
                "[AreaCode] [nvarchar](10) NULL," &
                "[AOType] [nvarchar](10) NULL," &
                "[RangeCode] [nvarchar](10) NULL," &
                "[AONo] [nvarchar](10) NULL," &
                "[NamePrefix] [nvarchar](100) NULL," &
                "[LastName] [nvarchar](max) NULL," &
                "[FirstName] [nvarchar](max) NULL," &
                "[MiddleName] [nvarchar](max) NULL," &
                "[CardName] [nvarchar](max) NULL," &
                "[Capacity] [nvarchar](max) NULL," &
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
                "[ResCountry] [nvarchar](max) NULL," &
                "[OffName] [nvarchar](max) NULL," &
                "[OffFlat] [nvarchar](100) NULL," &
                "[OffPremises] [nvarchar](max) NULL," &
                "[OffPO] [nvarchar](max) NULL," &
                "[OffTaluka] [nvarchar](max) NULL," &
                "[OffDist] [nvarchar](max) NULL," &
                "[OffState] [nvarchar](max) NULL," &
                "[OffPIN] [nvarchar](10) NULL," &
                "[OffCountry] [nvarchar](max) NULL," &
                "[CommAddr] [nvarchar](100) NULL," &
                "[STDCode] [nvarchar](10) NULL," &
                "[CountryCode] [nvarchar](50) NULL," &
                "[TelNo] [nvarchar](50) NULL," &
                "[EmailID] [nvarchar](max) NULL," &
                "[Sex] [nvarchar](100) NULL," &
                "[Status] [nvarchar](100) NULL," &
                "[DOB] [nvarchar](10) NULL," &
                "[RegNumber] [nvarchar](50) NULL," &
                "[CitizenshipCountry] [nvarchar](100) NULL," &
                "[ISDCode] [nvarchar](20) NULL," &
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
                "[ProofCertificate] [nvarchar](max) NULL," &
                "[IndMaritalStatus] [nvarchar](max) NULL," &
                "[IndCitizenshipStatus] [nvarchar](max) NULL," &
                "[CountryOfCitizenship] [nvarchar](max) NULL," &
                "[IndOccDtails] [nvarchar](max) NULL," &
                "[NonIndStatus] [nvarchar](100) NULL," &
                "[StockExchange] [nvarchar](100) NULL," &
                "[StockExName] [nvarchar](max) NULL," &
                "[GrossINR] [nvarchar](max) NULL," &
                "[Netwoth] [nvarchar](max) NULL," &
                "[Control] [nchar](10) NULL," &
                "[ForeignExchange] [nvarchar](100) NULL," &
                "[Gaming] [nvarchar](100) NULL," &
                "[Pawning] [nvarchar](100) NULL," &
                "[PoliticallyExPerson] [nvarchar](100) NULL," &
                "[ReletedPEP] [nvarchar](100) NULL," &
                "[TIN] [nvarchar](max) NULL," &
                "[Name] [nvarchar](max) NULL," &
                "[VerifyDate] [nvarchar](10) NULL," &
                "[Place] [nvarchar](max) NULL," &
                "CONSTRAINT [PK_" & TableName & "] PRIMARY KEY CLUSTERED " &
                "( [ID] Asc )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"


                ' Runs only when the catalog lookup found no table, so an existing table and its
                ' rows are kept.
                Connect.RunSql(sSQL)
            End If

        Else

            ' MySQL does not accept nvarchar(max), so the unbounded SQL Server columns are
            ' nvarchar(350) here. Text longer than 350 characters fits on SQL Server but not on
            ' MySQL. The income flags are tinyint(1), which comes back as a Boolean as SQL Server's
            ' bit does, so the load's comparison with "True" holds on both.
            sSQL = "CREATE TABLE IF NOT EXISTS " & TableName & "(" &
           "ID bigint NOT NULL AUTO_INCREMENT," &
"AssesseeNo bigint NULL," &
"AY nvarchar(10) NULL," &
"AreaCode nvarchar(10) NULL," &
"AOType nvarchar(10) NULL," &
"RangeCode nvarchar(10) NULL," &
"AONo nvarchar(10) NULL," &
"NamePrefix nvarchar(100) NULL," &
"LastName nvarchar(350) NULL," &
"FirstName nvarchar(350) NULL," &
"MiddleName nvarchar(350) NULL," &
"CardName nvarchar(350) NULL," &
"Capacity nvarchar(350) NULL," &
"OthName nvarchar(100) NULL," &
"OthNamePrefix nvarchar(100) NULL," &
"OthLastName nvarchar(350) NULL," &
"OthFirstName nvarchar(350) NULL," &
"OthMiddleName nvarchar(350) NULL," &
"FatherLastName nvarchar(350) NULL," &
"FatherFirstName nvarchar(350) NULL," &
"FatherMiddleName nvarchar(350) NULL," &
"MotherLastName nvarchar(350) NULL," &
"MotherFirstName nvarchar(350) NULL," &
"MotherMiddleName nvarchar(350) NULL," &
"PrintFatherMother nvarchar(100) NULL," &
"ResFlat nvarchar(100) NULL," &
"ResPremises nvarchar(350) NULL," &
"ResPO nvarchar(350) NULL," &
"ResTaluka nvarchar(350) NULL," &
"ResDist nvarchar(350) NULL," &
"ResState nvarchar(350) NULL," &
"ResPIN nvarchar(10) NULL," &
"ResCountry nvarchar(350) NULL," &
"OffName nvarchar(350) NULL," &
"OffFlat nvarchar(100) NULL," &
"OffPremises nvarchar(350) NULL," &
"OffPO nvarchar(350) NULL," &
"OffTaluka nvarchar(350) NULL," &
"OffDist nvarchar(350) NULL," &
"OffState nvarchar(350) NULL," &
"OffPIN nvarchar(10) NULL," &
"OffCountry nvarchar(350) NULL," &
"CommAddr nvarchar(100) NULL," &
"STDCode nvarchar(10) NULL," &
"CountryCode nvarchar(50) NULL," &
"TelNo nvarchar(50) NULL," &
"EmailID nvarchar(350) NULL," &
"Sex nvarchar(100) NULL," &
"Status nvarchar(100) NULL," &
"DOB nvarchar(10) NULL," &
"RegNumber nvarchar(50) NULL," &
"CitizenshipCountry nvarchar(100) NULL," &
"ISDCode nvarchar(20) NULL," &
"SalEmp tinyint(1) NULL," &
"HouseIncome tinyint(1) NULL," &
"BusiIncome tinyint(1) NULL," &
"CapitailIncome tinyint(1) NULL," &
"OtherSourceIncome tinyint(1) NULL," &
"Noincome tinyint(1) NULL," &
"BussCode nvarchar(350) NULL," &
"RepNamePrefix nvarchar(100) NULL," &
"RepLastName nvarchar(350) NULL," &
"RepFirstName nvarchar(350) NULL," &
"RepMiddleName nvarchar(350) NULL," &
"RepFlat nvarchar(100) NULL," &
"RepPremises nvarchar(350) NULL," &
"RepPO nvarchar(350) NULL," &
"RepTaluka nvarchar(350) NULL," &
"RepDist nvarchar(350) NULL," &
"RepState nvarchar(350) NULL," &
"RepPIN nvarchar(10) NULL," &
"ProofIdentity nvarchar(350) NULL," &
"ProofAddr nvarchar(350) NULL," &
"ProofCertificate nvarchar(350) NULL," &
"IndMaritalStatus nvarchar(350) NULL," &
"IndCitizenshipStatus nvarchar(350) NULL," &
"CountryOfCitizenship nvarchar(350) NULL," &
"IndOccDtails nvarchar(350) NULL," &
"NonIndStatus nvarchar(100) NULL," &
"StockExchange nvarchar(100) NULL," &
"StockExName nvarchar(350) NULL," &
"GrossINR nvarchar(350) NULL," &
"Netwoth nvarchar(350) NULL," &
"Control nchar(10) NULL," &
"ForeignExchange nvarchar(100) NULL," &
"Gaming nvarchar(100) NULL," &
"Pawning nvarchar(100) NULL," &
"PoliticallyExPerson nvarchar(100) NULL," &
"ReletedPEP nvarchar(100) NULL," &
"TIN nvarchar(350) NULL," &
"Name nvarchar(350) NULL," &
"VerifyDate nvarchar(10) NULL," &
"Place nvarchar(350) NULL ,PRIMARY KEY (`ID`));"

            ' IF NOT EXISTS makes this statement a no-op on a table that is already there, so the
            ' branch can run on every call without a catalog check first.
            Connect.RunSql(sSQL)
            ' A table made before held the flags as bit, which comes back as a number; its ticks
            ' are kept as tinyint(1).
            Connect.RunSql("ALTER TABLE " & TableName & " MODIFY SalEmp tinyint(1) NULL, MODIFY HouseIncome tinyint(1) NULL, MODIFY BusiIncome tinyint(1) NULL, MODIFY CapitailIncome tinyint(1) NULL, MODIFY OtherSourceIncome tinyint(1) NULL, MODIFY Noincome tinyint(1) NULL")
        End If

' Both the normal end and the error handler leave through this label.
PROC_EXIT:

        Exit Sub


' Any failure, including a failed CREATE or ALTER, is shown to the user and the sub returns
' without retrying, so the save can still run against a missing table afterwards.
PROC_ERR:
        MsgBox("Error at frmForm49AA : checkForm49AATable " & vbCrLf & Err.Description, vbInformation)
        Resume PROC_EXIT


    End Sub

    ''' <summary>
    ''' Copies the whole form into one TDS_Form49AA row and writes it back through
    ''' Connect.UpdateDataSet. The row is the one matching lblID, or a new one when no row matches.
    ''' </summary>
    Private Sub SaveForm49AA()
        On Error GoTo PROC_ERR
        Dim sSql As String
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim blnSave As Boolean = False

        CheckDatabaseConnection()

        ' CardName, filled from this box, is the text cboPendingPAN shows. A blank one would give
        ' a list entry with empty text, which the selection handler skips, so the record could not
        ' be reopened from the list.
        If txtAbbreviation.Text = "" Then
            MessageBox.Show("Abbrevation should not be blank")
            Exit Sub
        End If
        ' Val turns lblID into a number: an empty label gives 0 and the label after ResetForm
        ' gives -1, and neither matches an identity ID, so dt comes back empty. A label of "12"
        ' returns row 12 for editing.
        sSql = "Select * From TDS_Form49AA Where ID = " & Val(lblID.Text).ToString & ""
        sSql = sSql & ""

        dt = Connect.GetTable(sSql)
        ' With no match, a fresh row is made from dt's schema; it is not yet part of dt until it
        ' is added further down.
        If dt.Rows.Count = 0 Then
            dr = dt.NewRow
        Else
            ' A matching row is only edited when lblID holds text; an empty label gets a detached
            ' new row even though the select found one.
            If lblID.Text = "" Then
                dr = dt.NewRow
            Else
                dr = dt.Rows(0)
            End If

        End If

        ' The assessee number is written as text and the column converts it to bigint. FillCombo
        ' lists rows by this value, so it decides which assessee's list the record appears in.
        dr("AssesseeNo") = lnAssesseeNo.ToString
        dr("AreaCode") = txtAreaCode.Text
        dr("AOType") = txtAOType.Text
        dr("RangeCode") = txtRangeCode.Text
        dr("AONo") = txtAONo.Text
        ' Each option group writes only when one of its boxes is ticked. With none ticked, an
        ' edited row keeps whatever it held before and a new row leaves the column null. The same
        ' holds for every such group below.
        If chkPrefix1.Checked = True Then
            dr("NamePrefix") = "Shri"
        ElseIf chkPrefix2.Checked = True Then
            dr("NamePrefix") = "Smt."
        ElseIf chkPrefix3.Checked = True Then
            dr("NamePrefix") = "Kumari"
        ElseIf chkPrefix4.Checked = True Then
            dr("NamePrefix") = "M/s"
        End If
        dr("LastName") = txtLastName.Text
        dr("FirstName") = txtFirstName.Text
        dr("MiddleName") = txtMiddleName.Text
        dr("CardName") = txtAbbreviation.Text
        dr("Capacity") = txtCapacity.Text
        ' OthName stores the words "Yes" or "No", not a flag, unlike the income columns.
        If chkOtherNameYes.Checked = True Then
            dr("OthName") = "Yes"
        ElseIf chkOtherNameNo.Checked = True Then
            dr("OthName") = "No"
        End If
        If chkOtherPrefix1.Checked = True Then
            dr("OthNamePrefix") = "Shri"
        ElseIf chkOtherPrefix2.Checked = True Then
            dr("OthNamePrefix") = "Smt."
        ElseIf chkOtherPrefix3.Checked = True Then
            dr("OthNamePrefix") = "Kumari"
        ElseIf chkOtherPrefix4.Checked = True Then
            dr("OthNamePrefix") = "M/s"
        End If
        dr("OthLastName") = txtOthLastName.Text
        dr("OthFirstName") = txtOthFirstName.Text
        dr("OthMiddleName") = txtOthMiddleName.Text
        dr("FatherLastName") = txtFatherLastName.Text
        dr("FatherFirstName") = txtFatherFirstName.Text
        dr("FatherMiddleName") = txtFatherMiddleName.Text
        dr("MotherLastName") = txtMotherLastName.Text
        dr("MotherFirstName") = txtMotherFirstName.Text
        dr("MotherMiddleName") = txtMotherMiddleName.Text
        ' The stored text records which parent's name is to be printed: "Father's Name" when that
        ' box is ticked, otherwise "Mother's Name".
        If chkFathersName.Checked = True Then
            dr("PrintFatherMother") = "Father's Name"
        ElseIf chkMothersName.Checked = True Then
            dr("PrintFatherMother") = "Mother's Name"
        End If
        dr("ResFlat") = txtResFlat.Text
        dr("ResPremises") = txtResPremises.Text
        dr("ResPO") = txtResPO.Text
        dr("ResTaluka") = txtResTaluka.Text
        dr("ResDist") = txtResDist.Text
        dr("ResState") = cboResState.Text
        dr("ResPIN") = txtResPIN.Text
        dr("ResCountry") = cboResCountryName.Text
        dr("OffName") = txtOfficeName.Text
        dr("OffFlat") = txtOffFlat.Text
        dr("OffPremises") = txtOffPremises.Text
        dr("OffPO") = txtOffPO.Text
        dr("OffTaluka") = txtOffTaluka.Text
        dr("OffDist") = txtOffDist.Text
        dr("OffState") = cboOffState.Text
        dr("OffPIN") = txtOffPIN.Text
        dr("OffCountry") = cboOfficeCountryName.Text
        ' The communication address choice is stored as the word "Resident" or "Office".
        If optCommAddr1.Checked = True Then
            dr("CommAddr") = "Resident"
        ElseIf optCommAddr2.Checked = True Then
            dr("CommAddr") = "Office"
        End If
        dr("STDCode") = txtSTDCode.Text
        dr("CountryCode") = txtCountryCode.Text
        dr("TelNo") = txtPhone.Text
        dr("EmailID") = txtEmail.Text
        If chkSexMale.Checked = True Then
            dr("Sex") = "Male"
        ElseIf chkSexFemale.Checked = True Then
            dr("Sex") = "Female"
        End If
        ' Status keeps the full wording of the ticked box. chkIndividual also decides, further
        ' down, which of the two detail sections is saved.
        If chkIndividual.Checked = True Then
            dr("Status") = "Individual"
        ElseIf chkHUF.Checked = True Then
            dr("Status") = "Hindu Undivided Family"
        ElseIf chkCompany.Checked = True Then
            dr("Status") = "Company"
        ElseIf chkPartnershipFirm.Checked = True Then
            dr("Status") = "Partnership Firm"
        ElseIf chkAOP.Checked = True Then
            dr("Status") = "Association of Person"
        ElseIf chkLtdPartnership.Checked = True Then
            dr("Status") = "Limited Liability Partnership"
        ElseIf chkBOI.Checked = True Then
            dr("Status") = "Body of Individuals"
        ElseIf chkLocalAuthority.Checked = True Then
            dr("Status") = "Local Authority"
        ElseIf chkAJP.Checked = True Then
            dr("Status") = "Artificial Juridicial Person"
        ElseIf chkGovernment.Checked = True Then
            dr("Status") = "Government"
        ElseIf chkTrusts.Checked = True Then
            dr("Status") = "Truts"
        End If

        ' Each flag is written from its box: True when ticked, False when not, so clearing a box
        ' also clears a stored True.
        dr("SalEmp") = chkSalary.Checked

        dr("BusiIncome") = chkBusiness.Checked
        dr("HouseIncome") = chkHouse.Checked
        dr("CapitailIncome") = chkCapitalGain.Checked

        dr("OtherSourceIncome") = chkOtherSource.Checked

        dr("Noincome") = chkNoIncone.Checked
        ' The masked box's text is stored as typed into a ten-character column, mask characters
        ' included, so DOB is text and is not checked as a date here.
        dr("DOB") = mskDOB.Text
        dr("RegNumber") = txtRegNo.Text
        dr("BussCode") = cboBussCode.Text
        dr("CitizenshipCountry") = cboCitizenshipCountry.Text
        dr("ISDCode") = txtISDCode.Text
        If chkRepPrefix1.Checked = True Then
            dr("RepNamePrefix") = "Shri"
        ElseIf chkRepPrefix2.Checked = True Then
            dr("RepNamePrefix") = "Smt."
        ElseIf chkRepPrefix3.Checked = True Then
            dr("RepNamePrefix") = "Kumari"
        ElseIf chkRepPrefix4.Checked = True Then
            dr("RepNamePrefix") = "M/s"
        End If
        dr("RepLastName") = txtRepLastName.Text
        dr("RepFirstName") = txtRepFirstName.Text
        dr("RepMiddleName") = txtRepMiddleName.Text
        dr("RepFlat") = txtRepFlat.Text
        dr("RepPremises") = txtRepPremises.Text
        dr("RepPO") = txtRepPO.Text
        dr("RepTaluka") = txtRepTaluka.Text
        dr("RepDist") = txtRepDist.Text
        dr("RepState") = cboRepState.Text
        dr("RepPIN") = txtRepPIN.Text
        dr("ProofIdentity") = cboProofIdentity.Text
        dr("ProofAddr") = cboProofAddress.Text
        dr("ProofCertificate") = txtMandatoryCertificates.Text
        ' Only one detail section is written per save. An individual writes the marital,
        ' citizenship and occupation fields; anyone else writes the non-individual fields. The
        ' section not chosen keeps its old values in an edited row.
        If chkIndividual.Checked = True Then
            dr("IndMaritalStatus") = cboMaritalStatus.Text
            dr("IndCitizenshipStatus") = cboCitizenshipStatus.Text
            ' The country of citizenship is written only when the status text is exactly
            ' "Foreigner"; otherwise the column keeps its earlier value or stays null.
            If cboCitizenshipStatus.Text = "Foreigner" Then
                dr("CountryOfCitizenship") = txtCountryofCitizenship.Text
            End If
            dr("IndOccDtails") = cboOccupationDetails.Text
        Else
            ' Only a public company sets the stock exchange answer. "No" also blanks the exchange
            ' name, so unticking Yes clears a name saved earlier.
            If chkPrivateCompany.Checked = True Then
                dr("NonIndStatus") = "Private Company"
            ElseIf chkPublicCompany.Checked = True Then
                dr("NonIndStatus") = "Public Comapany"
                If chkStockExchangeYes.Checked = True Then
                    dr("StockExchange") = "Yes"
                    dr("StockExName") = txtStockExchange.Text

                Else
                    dr("StockExchange") = "No"
                    dr("StockExName") = ""
                End If
            ElseIf chkBodyCorporate.Checked = True Then
                ' These four store the check box caption itself, so changing a caption on the form
                ' changes the text saved from then on.
                dr("NonIndStatus") = chkBodyCorporate.Text
            ElseIf chkFinancialIns.Checked = True Then
                dr("NonIndStatus") = chkFinancialIns.Text
            ElseIf chkNonGovOrg.Checked = True Then
                dr("NonIndStatus") = chkNonGovOrg.Text
            ElseIf chkCharitableOrg.Checked = True Then
                dr("NonIndStatus") = chkCharitableOrg.Text
            End If
        End If
        dr("GrossINR") = txtGrossINR.Text
        dr("Netwoth") = txtNetwoth.Text
        ' The yes/no answers from here to the PEP pair also store their box captions. Control goes
        ' into the fixed ten-character column, so a caption longer than ten characters cannot be
        ' saved there.
        If chkControlYes.Checked = True Then
            dr("Control") = chkControlYes.Text
        ElseIf chkControlNo.Checked = True Then
            dr("Control") = chkControlNo.Text
        End If
        If chkForeignExchangeYes.Checked = True Then
            dr("ForeignExchange") = chkForeignExchangeYes.Text
        ElseIf chkForeignExchangeNo.Checked = True Then
            dr("ForeignExchange") = chkForeignExchangeNo.Text
        End If
        If chkGamingYes.Checked = True Then
            dr("Gaming") = chkGamingYes.Text
        ElseIf chkGamingNo.Checked = True Then
            dr("Gaming") = chkGamingNo.Text
        End If
        If chkPawningYes.Checked = True Then
            dr("Pawning") = chkPawningYes.Text
        ElseIf chkPawningNo.Checked = True Then
            dr("Pawning") = chkPawningNo.Text
        End If
        If chkPoliticalYes.Checked = True Then
            dr("PoliticallyExPerson") = chkPoliticalYes.Text
        ElseIf chkPoliticalNo.Checked = True Then
            dr("PoliticallyExPerson") = chkPoliticalNo.Text
        End If
        If chkRelatedPoliticalYes.Checked = True Then
            dr("ReletedPEP") = chkRelatedPoliticalYes.Text
        ElseIf chkRelatedPoliticalNo.Checked = True Then
            dr("ReletedPEP") = chkRelatedPoliticalNo.Text
        End If
        dr("TIN") = txtTIN.Text
        dr("VerifyDate") = mskVerifyDate.Text
        dr("Name") = txtName.Text
        dr("Place") = txtPlace.Text

        ' Only a row made for an empty select is added to dt, and blnSave marks the save as an
        ' insert; an edited existing row is already in dt and tracked as modified.
        If dt.Rows.Count = 0 Then
            dt.Rows.Add(dr)
            blnSave = True
        End If

        ' This gets the same select that filled dt, so the row's columns match the query used to
        ' write it back.
        ' UpdateDataSet reports its own error and returns False; the save then ends here.
        If Not Connect.UpdateDataSet(sSql, dt) Then Exit Sub
        ' After an insert, the list is rebuilt from the table and its last entry is selected. This
        ' selection raises SelectedIndexChanged, which reloads the form and sets lblID, so a
        ' second save of the same screen edits that entry.
        If blnSave = True Then
            FillCombo()
            cboPendingPAN.SelectedIndex = cboPendingPAN.Items.Count - 1
        End If
        ' Reached only when UpdateDataSet returned True.
        MsgBox("Data Saved Successfully")
PROC_EXIT:
        Exit Sub

' Errors raised while filling the row, such as a missing column name, are shown here and the sub
' ends without writing anything.
PROC_ERR:
        MsgBox("Error at frmForm49AA : SaveForm49AA " & vbCrLf & Err.Description, vbInformation)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Binds cboPendingPAN to every saved row of the current assessee, showing CardName and keeping
    ''' ID as the value.
    ''' </summary>
    Private Sub FillCombo()
        On Error GoTo PROC_ERR
        Dim dt As New DataTable
        Dim sSql As String

        CheckDatabaseConnection()

        ' ID must stay the first column of this select, because the selection handler reads the
        ' picked entry's ID by position 0, not by name.
        sSql = "Select ID,CardName From TDS_Form49AA where AssesseeNo=" & lnAssesseeNo.ToString & ""
        sSql = sSql & ""

        dt = Connect.GetTable(sSql)
        ' With no rows for the assessee, the combo is left bound to whatever it showed before.
        If dt.Rows.Count > 0 Then
            ' Display and value members are set first, so the SelectedIndexChanged raised by binding
            ' sees the entry's text and loads the first saved record into the form.
            cboPendingPAN.DisplayMember = "CardName"
            cboPendingPAN.ValueMember = "ID"
            cboPendingPAN.DataSource = dt
            ' Choosing the first entry raises the selection handler, which opens that record in
            ' the form.
            cboPendingPAN.SelectedIndex = 0
        End If
PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error at frmForm49AA : Fillcombo " & vbCrLf & Err.Description, vbInformation)
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Opens the picked list entry in the form, replacing whatever the form showed.
    ''' </summary>
    Private Sub cboPendingPAN_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPendingPAN.SelectedIndexChanged
        On Error GoTo PROC_ERR

        ' Index -1 occurs when the list is emptied or rebound, and there is no entry to read then.
        If cboPendingPAN.SelectedIndex = -1 Then Exit Sub
        ' While the DataSource is bound before the display member applies, the combo's text is the
        ' row type's name rather than a CardName, so that transient state is ignored.
        If cboPendingPAN.Text = "System.Data.DataRowView" Then Exit Sub

        If cboPendingPAN.Text <> "" Then

            ' The form is cleared first, so the picked entry shows only its own answers; the ID
            ' is set after, since ResetForm makes it -1.
            ResetForm()
            ' Each item is a DataRowView from FillCombo's table, and column 0 is ID, so lblID gets
            ' the numeric record ID that SaveForm49AA later feeds to Val.
            lblID.Text = cboPendingPAN.Items(cboPendingPAN.SelectedIndex).item(0).ToString
            ' LoadForm49AA runs with the form already reset and lblID already holding the picked
            ' ID.
            LoadForm49AA()

        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' A failure while resetting or loading leaves the form as far as it got and only shows the
        ' message.
        MsgBox("Error at frmForm49AA : cboPendingPAN_SelectedIndexChanged " & vbCrLf & Err.Description, vbInformation)
        Resume PROC_EXIT

    End Sub

End Class
