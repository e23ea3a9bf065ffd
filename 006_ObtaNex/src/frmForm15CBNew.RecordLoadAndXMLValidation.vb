' Fills the Form 15CB entry screen from one database row, and checks a chosen XML return file
' against a schema kept under the application's startup folder. LoadForm15CB reads the record
' whose ID is in lblID and copies each column into its text box, combo box or masked date box. The
' XML check splits its work between btnValidateXml_Click and ValidationCallback, which share form
' state. Mtreader supplies the line and position of each problem, and blnValid records whether any
' problem was seen. Messages go either into strErrDetails or into file number 1 at ErrorFileName.
' The remaining handlers close the form, save with the Save button disabled, and start the data
' check.
Imports System.IO
Imports System.Xml
Imports System.Xml.Schema
Partial Public Class frmForm15CBNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any runtime error jumps to L1, shows the message and resumes at L0, which leaves the sub.
    ''' Fields filled before the failing column keep their new values, and the rest keep whatever
    ''' they showed before.
    ''' </summary>
    Private Sub LoadForm15CB()
        Dim SQL As String
        Dim dt As New DataTable
        Dim dr As DataRow
        On Error GoTo L1

        CheckDatabaseConnection()

        ' Val turns the label text into a number, so the ID in the SQL is numeric text. For
        ' example "12abc" gives 12, and an empty label gives 0.
        SQL = "Select * from TDS_Form15CBNew Where ID = " & Val(lblID.Text).ToString & ""
        dt = Connect.GetTable(SQL)
        ' When no row matches, no control is touched. When several rows match, only the first is
        ' used.
        If dt.Rows.Count > 0 Then
            dr = dt.Rows(0)
            ' A stored value is shown in a combo box only if it is one of the box's list items.
            ' Otherwise the box is cleared, so a value no longer in the list appears blank rather
            ' than as free text.
            If cboIWe.Items.Contains(dr("IWe").ToString) = True Then cboIWe.Text = dr("IWe").ToString Else cboIWe.Text = ""
            If cboPrefixRemitter.Items.Contains(dr("IWeRemitter").ToString) = True Then cboPrefixRemitter.Text = dr("IWeRemitter").ToString Else cboPrefixRemitter.Text = ""
            txtRemitterName.Text = dr("RemitterName").ToString
            txtPANTAN.Text = dr("RemitterPAN").ToString
            If cboPrefixBeneficiary.Items.Contains(dr("IWeBeneficiary").ToString) = True Then cboPrefixBeneficiary.Text = dr("IWeBeneficiary").ToString Else cboPrefixBeneficiary.Text = ""
            txtBeneficiaryName.Text = dr("BeneficiaryName").ToString
            txtBeneficiaryFlat.Text = dr("BeneficiaryFlat").ToString
            txtBeneficiaryPremises.Text = dr("BeneficiaryPremises").ToString
            txtBeneficiaryRoad.Text = dr("BeneficiaryRoad").ToString
            txtBeneficiaryArea.Text = dr("BeneficiaryArea").ToString
            txtBeneficiaryCity.Text = dr("BeneficiaryCity").ToString
            txtBeneficiaryState.Text = dr("BeneficiaryState").ToString
            If cboBeneficiaryCountry.Items.Contains(dr("BeneficiaryCountry").ToString) = True Then
                cboBeneficiaryCountry.Text = dr("BeneficiaryCountry").ToString
            Else
                cboBeneficiaryCountry.Text = ""
            End If
            txtBeneficiaryZIPCode.Text = dr("BeneficiaryZIPCode").ToString
            If cboRemittanceCountry.Items.Contains(dr("RemittanceCountry").ToString) = True Then
                cboRemittanceCountry.Text = dr("RemittanceCountry").ToString
            Else
                cboRemittanceCountry.Text = ""
            End If
            ' For a DBNull column, ToString gives an empty string, so text boxes are cleared
            ' rather than left unchanged.
            txtOtherCountry.Text = dr("RemittanceOtherCountry").ToString

            ' The currency combo box is filled without the list check, so any stored text appears
            ' even if it is not among its items.
            cboRemittanceCurrency.Text = dr("RemittanceCurrency").ToString
            txtOtherCurrency.Text = dr("OtherCurrency").ToString
            txtRemittanceAmountPayableForeign.Text = dr("RemittanceAmountPayableForeign").ToString
            txtRemittanceAmountPayableINR.Text = dr("RemittanceAmountPayableINR").ToString

            If cboRemittanceNameOfBank.Items.Contains(dr("RemittanceNameOfBank").ToString) = True Then
                cboRemittanceNameOfBank.Text = dr("RemittanceNameOfBank").ToString
            Else
                cboRemittanceNameOfBank.Text = ""
            End If

            txtRemittanceOtherBank.Text = dr("RemittanceOtherBank").ToString
            txtRemittanceBranchOfBank.Text = dr("RemittanceBranchOfBank").ToString
            txtBSRCode.Text = dr("BSRCode").ToString

            ' A null or unparsable date gives False here. The mask placeholder is then written so
            ' the masked box shows as empty instead of keeping an earlier date.
            If IsDate(dr("RemittanceDate").ToString) = True Then
                mskRemittanceDate.Text = dr("RemittanceDate").ToString
            Else
                mskRemittanceDate.Text = "__/__/____"
            End If

            If cboNatureOfRemittance.Items.Contains(dr("NatureOfRemittance").ToString) = True Then
                cboNatureOfRemittance.Text = dr("NatureOfRemittance").ToString
            Else
                cboNatureOfRemittance.Text = ""
            End If

            txtOtherNatureOfRemittance.Text = dr("OtherNatureOfRemittance").ToString

            If cboNatureOfRemittanceCode.Items.Contains(dr("NatureOfRemittanceCode").ToString) = True Then
                cboNatureOfRemittanceCode.Text = dr("NatureOfRemittanceCode").ToString
            Else
                cboNatureOfRemittanceCode.Text = ""
            End If

            If cboRBICode.Items.Contains(dr("RBICode").ToString) = True Then
                cboRBICode.Text = dr("RBICode").ToString
            Else
                cboRBICode.Text = ""
            End If

            If cboGrossUp.Items.Contains(dr("GrossUp").ToString) = True Then
                cboGrossUp.Text = dr("GrossUp").ToString
            Else
                cboGrossUp.Text = ""
            End If

            If cboTaxabilityUnderITAct.Items.Contains(dr("TaxabilityUnderITAct").ToString) = True Then
                cboTaxabilityUnderITAct.Text = dr("TaxabilityUnderITAct").ToString
            Else
                cboTaxabilityUnderITAct.Text = ""
            End If

            txtReasonTaxability.Text = dr("ReasonTaxability").ToString
            txtITSec.Text = dr("ITSec").ToString
            txtAmtChargeableToTax.Text = dr("AmtChargeableToTax").ToString
            txtTaxLiability.Text = dr("TaxLiability").ToString
            txtBasis.Text = dr("Basis").ToString

            If cboResCertificate.Items.Contains(dr("ResCertificate").ToString) = True Then
                cboResCertificate.Text = dr("ResCertificate").ToString
            Else
                cboResCertificate.Text = ""
            End If

            txtRelDTAA.Text = dr("RelDTAA").ToString
            txtDTAAArtical.Text = dr("DTAAArtical").ToString
            txtTaxableIncomeDTAA.Text = dr("TaxableIncomeDTAA").ToString
            txtDTAATAx.Text = dr("DTAATAx").ToString

            If cboTechServices.Items.Contains(dr("TechServices").ToString) = True Then
                cboTechServices.Text = dr("TechServices").ToString
            Else
                cboTechServices.Text = ""
            End If

            txtRoyaltyArtical.Text = dr("RoyaltyArtical").ToString
            txtRoyaltyTDSRate.Text = dr("RoyaltyTDSRate").ToString

            If cboBP.Items.Contains(dr("BP").ToString) = True Then
                cboBP.Text = dr("BP").ToString
            Else
                cboBP.Text = ""
            End If

            If cboBPLiableToTaxInIndia.Items.Contains(dr("BPLiableToTaxInIndia").ToString) = True Then
                cboBPLiableToTaxInIndia.Text = dr("BPLiableToTaxInIndia").ToString
            Else
                cboBPLiableToTaxInIndia.Text = ""
            End If

            txtBPIncome.Text = dr("BPIncome").ToString
            txtBPBasis.Text = dr("BPBasis").ToString
            txtBPReasonDTAA.Text = dr("BPReasonDTAA").ToString

            If cboCG.Items.Contains(dr("CG").ToString) = True Then
                cboCG.Text = dr("CG").ToString
            Else
                cboCG.Text = ""
            End If

            txtLTCG.Text = dr("LTCG").ToString
            txtSTCG.Text = dr("STCG").ToString
            txtCGBasis.Text = dr("CGBasis").ToString

            If cboOS.Items.Contains(dr("OS").ToString) = True Then
                cboOS.Text = dr("OS").ToString
            Else
                cboOS.Text = ""
            End If

            txtOSNature.Text = dr("OSNature").ToString

            If cboTaxable.Items.Contains(dr("Taxable").ToString) = True Then
                cboTaxable.Text = dr("Taxable").ToString
            Else
                cboTaxable.Text = ""
            End If

            txtOSRate.Text = dr("OSRate").ToString
            txtOSReason.Text = dr("OSReason").ToString
            txtTDSForeign.Text = dr("TDSForeign").ToString
            txtTDSINR.Text = dr("TDSINR").ToString

            If cboTDSRate.Items.Contains(dr("TDSRateAsPer").ToString) = True Then
                cboTDSRate.Text = dr("TDSRateAsPer").ToString
            Else
                cboTDSRate.Text = ""
            End If

            txtRate.Text = dr("RateAsPerDTAAorIT").ToString
            txtActualTDS.Text = dr("ActualTDS").ToString

            If IsDate(dr("TDSDate").ToString) = True Then
                mskTDSDate.Text = dr("TDSDate").ToString
            Else
                mskTDSDate.Text = "__/__/____"
            End If

            txtAccountantName.Text = dr("AccountantName").ToString
            txtFirmName.Text = dr("FirmName").ToString
            txtAccountantFlat.Text = dr("AccountantFlat").ToString
            txtAccountantPremises.Text = dr("AccountantPremises").ToString
            txtAccountantRoad.Text = dr("AccountantRoad").ToString
            txtAccountantArea.Text = dr("AccountantArea").ToString
            txtAccountantCity.Text = dr("AccountantCity").ToString
            txtAccountantState.Text = dr("AccountantState").ToString

            If cboAccountantCountry.Items.Contains(dr("AccountantCountry").ToString) = True Then
                cboAccountantCountry.Text = dr("AccountantCountry").ToString
            Else
                cboAccountantCountry.Text = ""
            End If

            txtAccountantPIN.Text = dr("AccountantPIN").ToString
            txtMembershipNumber.Text = dr("MembershipNumber").ToString
            txtRegistrationNumber.Text = dr("RegistrationNumber").ToString
            txtCAUserID.Text = dr("CAUserID").ToString
            txtCAPAN.Text = dr("CAPAN").ToString
        End If

L0:     Exit Sub
' The message names the form and routine so the user can tell which load step failed.
L1:     MsgBox("Error at frmForm15CBNew : LoadForm15CB " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Validates one user-chosen XML file against Form15CB.xsd. ValidationCallback collects the
    ''' problems, and the user then sees either a valid message or the error list.
    ''' </summary>
    Private Sub btnValidateXml_Click(sender As Object, e As EventArgs) Handles btnValidateXml.Click
        On Error GoTo L1
        Dim objFileDlg As OpenFileDialog
        Dim Mschemacoll As XmlSchemaCollection
        Dim Msg As String

        Mschemacoll = New XmlSchemaCollection

        Me.Cursor = Cursors.Default

        objFileDlg = New OpenFileDialog
        objFileDlg.DefaultExt = ".xml"
        objFileDlg.Filter = "XML File (*.xml)|*.xml"

        ' Cancelling leaves before the old log is deleted or any flag is reset.
        If objFileDlg.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' Deleting the previous log means the file holds only the messages from this run.
        If System.IO.File.Exists(ErrorFileName) = True Then System.IO.File.Delete(ErrorFileName)

        ' Starts as valid. Only ValidationCallback sets it to False, once per reported problem.
        blnValid = True
        ' An empty ErrorFileName selects in-memory mode, where messages collect in strErrDetails.
        ' Otherwise file number 1 is opened for output, and the callback writes to it by that
        ' number.
        If ErrorFileName = "" Then
            strErrDetails = ""
        Else
            FileOpen(1, ErrorFileName, OpenMode.Output)
        End If

        ' The schema is added with no namespace argument, so the collection takes the namespace
        ' from the schema itself. Add reads the schema straight away, so the reader can be closed
        ' right after.
        Dim xsdReader As New XmlTextReader(Application.StartupPath & "\Schema\Form15CB\Form15CB.xsd")
        Mschemacoll.Add(Nothing, xsdReader)
        xsdReader.Close()

        'use an XmlValidatingReader to validate the xml against the schema
        Mtreader = New XmlTextReader(objFileDlg.FileName)
        ' The validating reader wraps Mtreader. That lets ValidationCallback read Mtreader's
        ' current line and position at the moment each problem is raised.
        Mreader = New XmlValidatingReader(Mtreader)
        Mreader.Schemas.Add(Mschemacoll)
        Mreader.ValidationType = ValidationType.Schema
        ' With a handler attached, schema violations are passed to the callback instead of being
        ' thrown, so reading goes on to the end of the file.
        AddHandler Mreader.ValidationEventHandler, AddressOf ValidationCallback
        'Do While the reader reads we will be validating.
        While Mreader.Read()
        End While
        Mreader.Close()

        ' In memory mode, the full list of messages is shown in one box before the summary
        ' message.
        If ErrorFileName = "" Then
            If blnValid = False Then MessageBox.Show(strErrDetails)
        Else
            ' The log is closed before the summary so that its contents are written out by the
            ' time Notepad opens it.
            FileClose(1)
        End If

        If blnValid = True Then
            MsgBox("Valid XML Return File", MsgBoxStyle.Information)
        Else
            If ErrorFileName = "" Then
                MsgBox("Errors Found in XML Return File.", MsgBoxStyle.Critical)
            Else
                Msg = "Errors Found in XML Return File.  " & "Please refer Error log File."
                ' Answering Yes opens the log in Notepad, maximized and focused.
                If MsgBox(Msg, MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                    Shell("notepad.exe " & ErrorFileName, AppWinStyle.MaximizedFocus)
                End If
            End If
        End If

L0:     Exit Sub
L1:     MsgBox("Error at frmForm15CB - btnValidateXML " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' On failure, control goes to L2, where each clean-up step runs and further errors are
        ' ignored. This closes whichever readers and log file are open.
        Resume L2
L2:     On Error Resume Next
        If xsdReader IsNot Nothing Then xsdReader.Close()
        If Mreader IsNot Nothing Then Mreader.Close()
        If ErrorFileName <> "" Then FileClose(1)
    End Sub

    ''' <summary>
    ''' Runs for every warning and error the validating reader raises. Each one marks the file
    ''' invalid, whatever its severity.
    ''' </summary>
    Private Sub ValidationCallback(sender As Object, args As ValidationEventArgs)
        On Error GoTo L1
        'Print the validation error
        blnValid = False
        If ErrorFileName = "" Then
            ' In memory mode, entries accumulate one per line, for example "Error: Line No: 5
            ' Position: 12 - <message>".
            strErrDetails = strErrDetails & args.Severity.ToString & ": Line No: " & Mtreader.LineNumber.ToString & " Position: " & Mtreader.LinePosition.ToString & " - " & args.Message & vbCrLf
        Else
            ' In file mode, strErrDetails holds only the current entry. WriteLine puts it on its
            ' own line in file 1, enclosed in quotation marks.
            strErrDetails = args.Severity.ToString & ": Line No: " & Mtreader.LineNumber.ToString & " Position: " & Mtreader.LinePosition.ToString & " - " & args.Message
            WriteLine(1, strErrDetails)
        End If

L0:     Exit Sub
' An error here is reported and the callback returns, so the reader carries on with the next node.
L1:     MsgBox("Error at frmForm15CBNew : ValidationCallback " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub


    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The button stays disabled while SaveForm15CB runs, so a second click cannot start
        ' another save. It is re-enabled once the call returns normally.
        btnSave.Enabled = False
        SaveForm15CB()
        btnSave.Enabled = True
    End Sub


    ''' <summary>
    ''' Runs the data check with argument 0. Any error it raises is shown in a message box naming
    ''' this handler.
    ''' </summary>
    Private Sub btnValidateData_Click(sender As System.Object, e As System.EventArgs) Handles btnValidateData.Click
        On Error GoTo L1
        CheckXMLFileForValidation(0)
L0:     Exit Sub
L1:     MsgBox("Error at frmForm15CBNew : btnValidateData_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
