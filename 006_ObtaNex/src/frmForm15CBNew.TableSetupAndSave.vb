' Ensures the TDS_Form15CBNew table exists, saves the form's fields into one row of it, and loads
' the saved rows and the accountant list into combo boxes, with small focus and Delete-key helpers
' for the input controls. blnIsMySql is checked to choose between SQL Server and MySQL statements,
' and the table creator handles both. Both list loaders call the table check before querying, so
' the table is there before its first read. The save step finds its row through lblID, copies
' every control into it, writes it back, and for a new row reloads cboList through FillCombo.
' lblAssesseeNo and lblFY scope the saved row and the list, and blnFormLoad is raised while the
' accountant combo is bound.
Imports System.Data.SqlClient
Partial Public Class frmForm15CBNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each Enter handler in this group selects the whole content when the control gets focus, so
    ''' typing replaces the old value instead of inserting into it.
    ''' </summary>
    Private Sub txtRoyaltyArtical_Enter(sender As Object, e As EventArgs) Handles txtRoyaltyArtical.Enter
        txtRoyaltyArtical.SelectAll()
    End Sub

    Private Sub txtRoyaltyTDSRate_Enter(sender As Object, e As EventArgs) Handles txtRoyaltyTDSRate.Enter
        txtRoyaltyTDSRate.SelectAll()
    End Sub

    Private Sub txtTaxableIncomeDTAA_Enter(sender As Object, e As EventArgs) Handles txtTaxableIncomeDTAA.Enter
        txtTaxableIncomeDTAA.SelectAll()
    End Sub

    Private Sub txtTaxLiability_Enter(sender As Object, e As EventArgs) Handles txtTaxLiability.Enter
        txtTaxLiability.SelectAll()
    End Sub

    Private Sub txtTDSForeign_Enter(sender As Object, e As EventArgs) Handles txtTDSForeign.Enter
        txtTDSForeign.SelectAll()
    End Sub

    Private Sub txtTDSINR_Enter(sender As Object, e As EventArgs) Handles txtTDSINR.Enter
        txtTDSINR.SelectAll()
    End Sub

    Private Sub txtTop_Enter(sender As Object, e As EventArgs) Handles txtTop.Enter
        txtTop.SelectAll()
    End Sub

    ''' <summary>
    ''' Each KeyDown handler in this group clears the combo's selection when Delete is pressed, so a
    ''' chosen value can be removed and the field left unset; SaveForm15CB then stores whatever Text
    ''' the combo shows.
    ''' </summary>
    Private Sub cboAccountantCountry_KeyDown(sender As Object, e As KeyEventArgs) Handles cboAccountantCountry.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboAccountantCountry.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboAccountantName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboAccountantName.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboAccountantName.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboBeneficiaryCountry_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBeneficiaryCountry.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboBeneficiaryCountry.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboBP_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBP.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboBP.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboBPLiableToTaxInIndia_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBPLiableToTaxInIndia.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboBPLiableToTaxInIndia.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboCG_KeyDown(sender As Object, e As KeyEventArgs) Handles cboCG.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboCG.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboGrossUp_KeyDown(sender As Object, e As KeyEventArgs) Handles cboGrossUp.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboGrossUp.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboIWe_KeyDown(sender As Object, e As KeyEventArgs) Handles cboIWe.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboIWe.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboOS_KeyDown(sender As Object, e As KeyEventArgs) Handles cboOS.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboOS.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboPrefixBeneficiary_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPrefixBeneficiary.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboPrefixBeneficiary.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboPrefixRemitter_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPrefixRemitter.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboPrefixRemitter.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboRBICode_KeyDown(sender As Object, e As KeyEventArgs) Handles cboRBICode.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboRBICode.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboResCertificate_KeyDown(sender As Object, e As KeyEventArgs) Handles cboResCertificate.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboResCertificate.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboTaxabilityUnderITAct_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTaxabilityUnderITAct.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboTaxabilityUnderITAct.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboTaxable_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTaxable.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboTaxable.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboTDSRate_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTDSRate.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboTDSRate.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' The masked date boxes get the same select-all-on-focus treatment as the text boxes.
    ''' </summary>
    Private Sub mskRemittanceDate_Enter(sender As Object, e As EventArgs) Handles mskRemittanceDate.Enter
        mskRemittanceDate.SelectAll()
    End Sub

    Private Sub mskTDSDate_Enter(sender As Object, e As EventArgs) Handles mskTDSDate.Enter
        mskTDSDate.SelectAll()
    End Sub

    Private Sub txtCAUserID_Enter(sender As Object, e As EventArgs) Handles txtCAUserID.Enter
        txtCAUserID.SelectAll()
    End Sub

    ''' <summary>
    ''' Despite the handler name, it is wired to Enter, so it runs once when the box gets focus and
    ''' not on each text change.
    ''' </summary>
    Private Sub txtCAPAN_TextChanged(sender As Object, e As EventArgs) Handles txtCAPAN.Enter
        txtCAPAN.SelectAll()
    End Sub

    Private Sub txtAccountantName_Enter(sender As Object, e As EventArgs) Handles txtAccountantName.Enter
        txtAccountantName.SelectAll()
    End Sub

    ''' <summary>
    ''' Creates TDS_Form15CBNew if it is missing and does nothing if it exists. Any error is shown
    ''' in a message box and swallowed through Resume L0, so callers such as FillCombo carry on and
    ''' query the table anyway.
    ''' </summary>
    Private Sub CheckForm15CBNewTable()
        On Error GoTo L1
        Dim strStatement As String
        ' The connection is checked first because both the lookup and the CREATE run through the
        ' shared data helpers.
        Call DataGateway.CheckDatabaseConnection

        ' SQL Server has to look the table up in sys.Tables before creating it. The MySQL branch
        ' relies on CREATE TABLE IF NOT EXISTS and needs no lookup.
        If blnIsMySql = False Then
            strStatement = "Select * from sys.Tables where name ='TDS_Form15CBNew'"
            Dim dRead As SqlDataReader = GetReader(strStatement)

            ' Any row means a table of that name already exists. The reader is closed on both
            ' paths, before leaving or before the CREATE runs.
            If dRead.HasRows Then
                dRead.Close()
                Exit Sub
            End If

            dRead.Close()
            ' The column names here must match the dRow keys in SaveForm15CB and the columns
            ' FillCombo selects. Amounts are float, dates are kept as 10-character text, and
            ' yes/no style choices fit in nvarchar(5). ID is an identity starting at 1, so the
            ' database assigns it on insert.
            strStatement = "CREATE TABLE [dbo].[TDS_Form15CBNew]([ID] [bigint] IDENTITY(1,1) NOT NULL," _
                & "[AssesseeNo] [bigint] NULL," _
                & "[FY] [nvarchar](10) NULL," _
                & "[IWe] [nvarchar](10) NULL," _
                & "[IWeRemitter] [nvarchar](10) NULL," _
                & "[RemitterName] [nvarchar](150) NULL," _
                & "[RemitterPAN] [nvarchar](15) NULL," _
                & "[IWeBeneficiary] [nvarchar](10) NULL," _
                & "[BeneficiaryName] [nvarchar](150) NULL," _
                & "[BeneficiaryFlat] [nvarchar](max) NULL," _
                & "[BeneficiaryPremises] [nvarchar](max) NULL," _
                & "[BeneficiaryRoad] [nvarchar](max) NULL," _
                & "[BeneficiaryArea] [nvarchar](max) NULL," _
                & "[BeneficiaryCity] [nvarchar](50) NULL," _
                & "[BeneficiaryState] [nvarchar](125) NULL," _
                & "[BeneficiaryCountry] [nvarchar](max) NULL," _
                & "[BeneficiaryZIPCode] [nvarchar](10) NULL," _
                & "[RemittanceCountry] [nvarchar](max) NULL," _
                & "[RemittanceOtherCountry] [nvarchar](50) NULL," _
                & "[RemittanceCurrency] [nvarchar](max) NULL," _
                & "[OtherCurrency] [nvarchar](max) NULL," _
                & "[RemittanceAmountPayableForeign] [float] NULL," _
                & "[RemittanceAmountPayableINR] [float] NULL," _
                & "[RemittanceNameOfBank] [nvarchar](max) NULL," _
                & "[RemittanceOtherBank] [nvarchar](max) NULL," _
                & "[RemittanceBranchOfBank] [nvarchar](max) NULL," _
                & "[BSRCode] [nvarchar](10) NULL," _
                & "[RemittanceDate] [nvarchar](10) NULL," _
                & "[NatureOfRemittance] [nvarchar](max) NULL," _
                & "[OtherNatureOfRemittance] [nvarchar](max) NULL," _
                & "[NatureOfRemittanceCode] [nvarchar](max) NULL," _
                & "[RBICode] [nvarchar](max) NULL," _
                & "[GrossUp] [nvarchar](5) NULL," _
                & "[TaxabilityUnderITAct] [nvarchar](5) NULL," _
                & "[ReasonTaxability] [nvarchar](max) NULL," _
                & "[ITSec] [nvarchar](max) NULL," _
                & "[AmtChargeableToTax] [float] NULL," _
                & "[TaxLiability] [float] NULL," _
                & "[Basis] [nvarchar](max) NULL," _
                & "[ResCertificate] [nvarchar](5) NULL," _
                & "[RelDTAA] [nvarchar](max) NULL," _
                & "[DTAAArtical] [nvarchar](max) NULL," _
                & "[TaxableIncomeDTAA] [float] NULL," _
                & "[DTAATAx] [float] NULL," _
                & "[TechServices] [nvarchar](5) NULL," _
                & "[RoyaltyArtical] [nvarchar](max) NULL," _
                & "[RoyaltyTDSRate] [nvarchar](50) NULL," _
                & "[BP] [nvarchar](max) NULL," _
                & "[BPLiableToTaxInIndia] [nvarchar](5) NULL," _
                & "[BPIncome] [float] NULL," _
                & "[BPBasis] [nvarchar](max) NULL," _
                & "[BPReasonDTAA] [nvarchar](max) NULL," _
                & "[CG] [nvarchar](5) NULL," _
                & "[LTCG] [float] NULL," _
                & "[STCG] [float] NULL," _
                & "[CGBasis] [nvarchar](max) NULL," _
                & "[OS] [nvarchar](5) NULL," _
                & "[OSNature] [nvarchar](max) NULL," _
                & "[Taxable] [nvarchar](5) NULL," _
                & "[OSRate] [nvarchar](50) NULL," _
                & "[OSReason] [nvarchar](max) NULL," _
                & "[TDSForeign] [float] NULL," _
                & "[TDSINR] [float] NULL," _
                & "[TDSRateAsPer] [nvarchar](50) NULL," _
                & "[RateAsPerDTAAorIT] [nvarchar](50) NULL," _
                & "[ActualTDS] [float] NULL," _
                & "[TDSDate] [nvarchar](10) NULL," _
                & "[AccountantName] [nvarchar](150) NULL," _
                & "[FirmName] [nvarchar](150) NULL," _
                & "[AccountantFlat] [nvarchar](max) NULL," _
                & "[AccountantPremises] [nvarchar](max) NULL," _
                & "[AccountantRoad] [nvarchar](max) NULL," _
                & "[AccountantArea] [nvarchar](max) NULL," _
                & "[AccountantCity] [nvarchar](max) NULL," _
                & "[AccountantState] [nvarchar](max) NULL," _
                & "[AccountantCountry] [nvarchar](max) NULL," _
                & "[AccountantPIN] [nvarchar](10) NULL," _
                & "[MembershipNumber] [nvarchar](10) NULL," _
                 & "[RegistrationNumber] [nvarchar](max) NULL," _
                & "[CAUserID] [nvarchar](20) NULL," _
                & "[CAPAN] [nvarchar](12) NULL," _
                & "CONSTRAINT [PK_TDS_Form15CBNew] PRIMARY KEY CLUSTERED " _
                & "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            ' RunSql executes the DDL. A failure jumps to L1 and is only reported.
            RunSql(strStatement)
        Else
            ' Same columns in the same order as the SQL Server table, so the save and load code
            ' works on either database. nvarchar(max) becomes nvarchar(500), float becomes Double,
            ' and ID uses AUTO_INCREMENT.
            strStatement = "CREATE TABLE IF NOT EXISTS TDS_Form15CBNew(" _
            & "ID bigint NOT NULL AUTO_INCREMENT," _
            & "AssesseeNo bigint NULL," _
            & "FY nvarchar(10) NULL," _
            & "IWe nvarchar(10) NULL," _
            & "IWeRemitter nvarchar(10) NULL," _
            & "RemitterName nvarchar(150) NULL," _
            & "RemitterPAN nvarchar(15) NULL," _
            & "IWeBeneficiary nvarchar(10) NULL," _
            & "BeneficiaryName nvarchar(150) NULL," _
            & "BeneficiaryFlat nvarchar(500) NULL," _
            & "BeneficiaryPremises nvarchar(500) NULL," _
            & "BeneficiaryRoad nvarchar(500) NULL," _
            & "BeneficiaryArea nvarchar(500) NULL," _
            & "BeneficiaryCity nvarchar(50) NULL," _
            & "BeneficiaryState nvarchar(125) NULL," _
            & "BeneficiaryCountry nvarchar(500) NULL," _
            & "BeneficiaryZIPCode nvarchar(10) NULL," _
            & "RemittanceCountry nvarchar(500) NULL," _
            & "RemittanceOtherCountry nvarchar(50) NULL," _
            & "RemittanceCurrency nvarchar(500) NULL," _
            & "OtherCurrency nvarchar(500) NULL," _
            & "RemittanceAmountPayableForeign Double NULL," _
            & "RemittanceAmountPayableINR Double NULL," _
            & "RemittanceNameOfBank nvarchar(500) NULL," _
            & "RemittanceOtherBank nvarchar(500) NULL," _
            & "RemittanceBranchOfBank nvarchar(500) NULL," _
            & "BSRCode nvarchar(10) NULL," _
            & "RemittanceDate nvarchar(10) NULL," _
            & "NatureOfRemittance nvarchar(500) NULL," _
            & "OtherNatureOfRemittance nvarchar(500) NULL," _
            & "NatureOfRemittanceCode nvarchar(500) NULL," _
            & "RBICode nvarchar(500) NULL," _
            & "GrossUp nvarchar(5) NULL," _
            & "TaxabilityUnderITAct nvarchar(5) NULL," _
            & "ReasonTaxability nvarchar(500) NULL," _
            & "ITSec nvarchar(500) NULL," _
            & "AmtChargeableToTax Double NULL," _
            & "TaxLiability Double NULL," _
            & "Basis nvarchar(500) NULL," _
            & "ResCertificate nvarchar(5) NULL," _
            & "RelDTAA nvarchar(500) NULL," _
            & "DTAAArtical nvarchar(500) NULL," _
            & "TaxableIncomeDTAA Double NULL," _
            & "DTAATAx Double NULL," _
            & "TechServices nvarchar(5) NULL," _
            & "RoyaltyArtical nvarchar(500) NULL," _
            & "RoyaltyTDSRate nvarchar(50) NULL," _
            & "BP nvarchar(500) NULL," _
            & "BPLiableToTaxInIndia nvarchar(5) NULL," _
            & "BPIncome Double NULL," _
            & "BPBasis nvarchar(500) NULL," _
            & "BPReasonDTAA nvarchar(500) NULL," _
            & "CG nvarchar(5) NULL," _
            & "LTCG Double NULL," _
            & "STCG Double NULL," _
            & "CGBasis nvarchar(500) NULL," _
            & "OS nvarchar(5) NULL," _
            & "OSNature nvarchar(500) NULL," _
            & "Taxable nvarchar(5) NULL," _
            & "OSRate nvarchar(50) NULL," _
            & "OSReason nvarchar(500) NULL," _
            & "TDSForeign Double NULL," _
            & "TDSINR Double NULL," _
            & "TDSRateAsPer nvarchar(50) NULL," _
            & "RateAsPerDTAAorIT nvarchar(50) NULL," _
            & "ActualTDS Double NULL," _
            & "TDSDate nvarchar(10) NULL," _
            & "AccountantName nvarchar(150) NULL," _
            & "FirmName nvarchar(150) NULL," _
            & "AccountantFlat nvarchar(500) NULL," _
            & "AccountantPremises nvarchar(500) NULL," _
            & "AccountantRoad nvarchar(500) NULL," _
            & "AccountantArea nvarchar(500) NULL," _
            & "AccountantCity nvarchar(500) NULL," _
            & "AccountantState nvarchar(500) NULL," _
            & "AccountantCountry nvarchar(500) NULL," _
            & "AccountantPIN nvarchar(10) NULL," _
            & "MembershipNumber nvarchar(10) NULL," _
             & "RegistrationNumber nvarchar(500) NULL," _
            & "CAUserID nvarchar(20) NULL," _
            & "CAPAN nvarchar(12) NULL " _
            & ",PRIMARY KEY (`ID`));"
            RunSql(strStatement)
        End If

' L0 is the single exit, reached normally or after the error message.
L0:
        Exit Sub
L1:
        ' Err.Description carries the provider's message. Resume L0 clears the error and leaves
        ' without rethrowing.
        MsgBox("Error at frmForm15CBNew : CheckForm15CBNewTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Inserts or updates one row from the form. The target is found by lblID, and the row is
    ''' written through UpdateDataSet with the same SELECT it was read with.
    ''' </summary>
    Private Sub SaveForm15CB()
        Dim blnNewRow As Boolean
        On Error GoTo L1
        Dim strStatement As String
        Dim dRow As DataRow
        Dim dTable As New DataTable
        Call DataGateway.CheckDatabaseConnection
        ' Val turns an empty or non-numeric lblID into 0, giving "ID = 0". IDs start at 1, so that
        ' query normally returns no rows and the save becomes an insert.
        strStatement = "Select * from TDS_Form15CBNew  Where ID = " & Val(lblID.Text).ToString & ""
        dTable = GetTable(strStatement)
        ' Decides between a new and an existing row. For example, lblID "12" with row 12 present
        ' edits that row in place. lblID "12" with no row 12, or an empty lblID, builds a fresh
        ' row from the table's schema.
        If dTable.Rows.Count = 0 Then
            dRow = dTable.NewRow
        Else
            If lblID.Text = "" Then
                dRow = dTable.NewRow
            Else
                dRow = dTable.Rows(0)
            End If
        End If
        ' Numeric fields go through Val, which reads only leading digits. For example, "1500.50"
        ' is stored as 1500.5, "1,500" as 1, and an empty box as 0.
        dRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        dRow("FY") = lblFY.Text
        dRow("IWe") = cboIWe.Text
        dRow("IWeRemitter") = cboPrefixRemitter.Text
        ' Most free-text boxes are stored trimmed, while combo and some other values are stored as
        ' displayed.
        dRow("RemitterName") = txtRemitterName.Text.Trim
        dRow("RemitterPAN") = txtPANTAN.Text.Trim
        dRow("IWeBeneficiary") = cboPrefixBeneficiary.Text
        dRow("BeneficiaryName") = txtBeneficiaryName.Text
        dRow("BeneficiaryFlat") = txtBeneficiaryFlat.Text.Trim
        dRow("BeneficiaryPremises") = txtBeneficiaryPremises.Text
        dRow("BeneficiaryRoad") = txtBeneficiaryRoad.Text.Trim
        dRow("BeneficiaryArea") = txtBeneficiaryArea.Text.Trim
        dRow("BeneficiaryCity") = txtBeneficiaryCity.Text.Trim
        dRow("BeneficiaryState") = txtBeneficiaryState.Text.Trim
        dRow("BeneficiaryCountry") = cboBeneficiaryCountry.Text.Trim
        dRow("BeneficiaryZIPCode") = txtBeneficiaryZIPCode.Text.Trim
        dRow("RemittanceCountry") = cboRemittanceCountry.Text
        dRow("RemittanceOtherCountry") = txtOtherCountry.Text.Trim
        dRow("RemittanceCurrency") = cboRemittanceCurrency.Text
        dRow("OtherCurrency") = txtOtherCurrency.Text.Trim
        ' The foreign and INR amounts are stored independently; nothing here converts one into the
        ' other.
        dRow("RemittanceAmountPayableForeign") = Val(txtRemittanceAmountPayableForeign.Text)
        dRow("RemittanceAmountPayableINR") = Val(txtRemittanceAmountPayableINR.Text)
        dRow("RemittanceNameOfBank") = cboRemittanceNameOfBank.Text
        dRow("RemittanceOtherBank") = txtRemittanceOtherBank.Text.Trim
        dRow("RemittanceBranchOfBank") = txtRemittanceBranchOfBank.Text.Trim
        dRow("BSRCode") = txtBSRCode.Text.Trim
        ' The masked text is stored as shown in the box, and the column holds 10 characters.
        dRow("RemittanceDate") = mskRemittanceDate.Text

        dRow("NatureOfRemittance") = cboNatureOfRemittance.Text
        dRow("OtherNatureOfRemittance") = txtOtherNatureOfRemittance.Text.Trim
        dRow("NatureOfRemittanceCode") = cboNatureOfRemittanceCode.Text
        dRow("RBICode") = cboRBICode.Text

        dRow("GrossUp") = cboGrossUp.Text
        dRow("TaxabilityUnderITAct") = cboTaxabilityUnderITAct.Text
        dRow("ReasonTaxability") = txtReasonTaxability.Text.Trim
        dRow("ITSec") = txtITSec.Text.Trim
        dRow("AmtChargeableToTax") = Val(txtAmtChargeableToTax.Text)
        dRow("TaxLiability") = Val(txtTaxLiability.Text)
        dRow("Basis") = txtBasis.Text.Trim
        dRow("ResCertificate") = cboResCertificate.Text
        dRow("RelDTAA") = txtRelDTAA.Text.Trim
        dRow("DTAAArtical") = txtDTAAArtical.Text.Trim
        dRow("TaxableIncomeDTAA") = Val(txtTaxableIncomeDTAA.Text)
        dRow("DTAATAx") = Val(txtDTAATAx.Text)
        dRow("TechServices") = cboTechServices.Text
        dRow("RoyaltyArtical") = txtRoyaltyArtical.Text.Trim
        dRow("RoyaltyTDSRate") = txtRoyaltyTDSRate.Text

        dRow("BP") = cboBP.Text
        dRow("BPLiableToTaxInIndia") = cboBPLiableToTaxInIndia.Text
        dRow("BPIncome") = Val(txtBPIncome.Text)
        dRow("BPBasis") = txtBPBasis.Text.Trim
        dRow("BPReasonDTAA") = txtBPReasonDTAA.Text.Trim

        ' cboCG is the only combo here whose text is trimmed before storing.
        dRow("CG") = cboCG.Text.Trim
        dRow("LTCG") = Val(txtLTCG.Text)
        dRow("STCG") = Val(txtSTCG.Text)
        dRow("CGBasis") = txtCGBasis.Text.Trim

        dRow("OS") = cboOS.Text
        dRow("OSNature") = txtOSNature.Text.Trim
        dRow("Taxable") = cboTaxable.Text

        dRow("OSRate") = txtOSRate.Text

        dRow("OSReason") = txtOSReason.Text.Trim

        dRow("TDSForeign") = Val(txtTDSForeign.Text)
        dRow("TDSINR") = Val(txtTDSINR.Text)
        ' TDSRateAsPer takes the combo's choice, and RateAsPerDTAAorIT takes the free-typed rate
        ' from txtRate.
        dRow("TDSRateAsPer") = cboTDSRate.Text
        dRow("RateAsPerDTAAorIT") = txtRate.Text
        dRow("ActualTDS") = Val(txtActualTDS.Text)
        dRow("TDSDate") = mskTDSDate.Text

        dRow("AccountantName") = txtAccountantName.Text.Trim
        dRow("FirmName") = txtFirmName.Text.Trim
        dRow("AccountantFlat") = txtAccountantFlat.Text.Trim
        dRow("AccountantPremises") = txtAccountantPremises.Text.Trim
        dRow("AccountantRoad") = txtAccountantRoad.Text.Trim
        dRow("AccountantArea") = txtAccountantArea.Text.Trim
        dRow("AccountantCity") = txtAccountantCity.Text.Trim
        dRow("AccountantState") = txtAccountantState.Text
        dRow("AccountantCountry") = cboAccountantCountry.Text
        dRow("AccountantPIN") = txtAccountantPIN.Text.Trim
        dRow("MembershipNumber") = txtMembershipNumber.Text.Trim
        dRow("RegistrationNumber") = txtRegistrationNumber.Text.Trim
        dRow("CAUserID") = txtCAUserID.Text.Trim
        dRow("CAPAN") = txtCAPAN.Text.Trim

        ' Mirrors the choice at the top. Only a row made with NewRow must be attached to dTable,
        ' because an existing row is already in it. blnNewRow then records that an insert
        ' happened.
        If dTable.Rows.Count = 0 Or lblID.Text = "" Then
            dTable.Rows.Add(dRow)
            blnNewRow = True
        End If
        ' UpdateDataSet receives the SELECT the table was loaded from, together with the changed
        ' table, and writes the added or edited row back.
        Call UpdateDataSet(strStatement, dTable)

        ' After an insert, the list is rebuilt and its last item selected. The list query has no
        ' ORDER BY, so which row comes last depends on the order the database returns.
        If blnNewRow Then
            Call FillCombo()
            cboList.SelectedIndex = cboList.Items.Count - 1
        End If
' Shared exit for the normal path and for the error path through Resume.
L0:
        Exit Sub
L1:
        ' Any failure, including a type or length rejection from the database, is reported here,
        ' and the save is abandoned silently after the message.
        MsgBox("Error at frmForm15CBNew : SaveForm15CB " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Lists the saved rows for the current assessee and year in cboList, showing a combined label
    ''' and holding ID as the value. It runs the table check first, so a fresh database gets the
    ''' table before the SELECT.
    ''' </summary>
    Private Sub FillCombo()
        On Error GoTo L1
        Dim strStatement As String
        Dim dTable As DataTable
        Call DataGateway.CheckDatabaseConnection
        CheckForm15CBNewTable()
        ' The label joins name, date text and the INR amount. str() rounds the amount and
        ' right-aligns it in 10 characters. For example, name "A", date text "D" and amount 1234.6
        ' give "A |D|      1235". FY is put in a literal with single quotes doubled, and the
        ' assessee number goes through Val.
        strStatement = "Select ID,(BeneficiaryName+' |'+RemittanceDate+'|'+str(RemittanceAmountPayableINR)) as BeneficiaryName " _
                        & " From TDS_Form15CBNew where AssesseeNo=" & Val(lblAssesseeNo.Text).ToString & " And FY ='" & lblFY.Text.Replace("'", "''") & "'"
        If blnIsMySql Then
            ' MySQL joins text with CONCAT (NULL if any part is NULL, as '+' is) and has no str():
            ' the amount is rounded and right-aligned in 10 characters as str() does.
            Dim adp As New MySql.Data.MySqlClient.MySqlDataAdapter("Select ID,CONCAT(BeneficiaryName,' |',RemittanceDate,'|',LPAD(ROUND(RemittanceAmountPayableINR),10,' ')) as BeneficiaryName " _
                        & " From TDS_Form15CBNew where AssesseeNo=@No And FY =@FY", cnTPTDSMySql)
            ' The MySQL path passes the assessee number and year as parameters instead of splicing
            ' them into the text.
            adp.SelectCommand.Parameters.AddWithValue("@No", Val(lblAssesseeNo.Text))
            adp.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
            dTable = New DataTable
            adp.Fill(dTable)
        Else
            ' On SQL Server, the spliced statement built above is run through GetTable.
            dTable = GetTable(strStatement)
        End If
        ' The list is bound only when rows came back; with none, cboList keeps whatever it showed
        ' before. DisplayMember and ValueMember are set before DataSource so the binding uses them
        ' at once. SelectedIndex -1 undoes the automatic selection of the first item.
        If dTable.Rows.Count > 0 Then
            cboList.DisplayMember = "BeneficiaryName"
            cboList.ValueMember = "ID"
            cboList.DataSource = dTable
            cboList.SelectedIndex = -1
        End If
L0:
        Exit Sub
L1:
        ' Errors are reported and swallowed, leaving cboList as it was.
        MsgBox("Error at frmForm15CB : Fillcombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Binds every accountant from TDS_AccountantMaster to cboAccountantName, showing the name and
    ''' holding ID as the value. It runs the Form15CBNew table check but does not create the master
    ''' table.
    ''' </summary>
    Private Sub FillComboAccountant()
        On Error GoTo L1
        Dim strStatement As String
        Dim dTable As New DataTable
        Call DataGateway.CheckDatabaseConnection
        CheckForm15CBNewTable()
        strStatement = "Select ID,AccountantName " _
                        & " From TDS_AccountantMaster "
        dTable = GetTable(strStatement)
        ' blnFormLoad is raised while the DataSource is set. It is cleared at L0, which both the
        ' normal path and the error path pass through, so the flag is never left set.
        blnFormLoad = True
        ' As in FillCombo, the list is bound only when rows exist, and the selection is cleared so
        ' no accountant is picked by default.
        If dTable.Rows.Count > 0 Then
            cboAccountantName.DisplayMember = "AccountantName"
            cboAccountantName.ValueMember = "ID"
            cboAccountantName.DataSource = dTable
            cboAccountantName.SelectedIndex = -1
        End If
L0:
        blnFormLoad = False
        Exit Sub
L1:
        ' The message is shown, then Resume L0 still lowers blnFormLoad before leaving.
        MsgBox("Error at frmForm15CB : FillComboAccountant " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
End Class
