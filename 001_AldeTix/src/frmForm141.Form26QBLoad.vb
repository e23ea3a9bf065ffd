' Loads one saved Form 26QB record from the database into this form's transferee, transferor,
' property and payment controls. The record is chosen by the current text of cboChallanList, which
' must hold three "|"-separated values. The blnIsMySql flag picks the table-name quoting for
' either SQL Server or MySQL. Only the first returned row is used, and database nulls become empty
' text, a cleared selection or zero.
Imports TPITTDSTools.clsServices
Imports TPITTDSTools.Classes
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports iTextSharp.text.html.simpleparser
Imports SHDocVw
Imports System
Imports Newtonsoft.Json
Imports RestSharp
Imports HtmlAgilityPack
Imports System.Drawing.Drawing2D
Imports System.Security.Principal
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.SqlServer
Imports System.Net.Mail
Imports MySql.Data.MySqlClient
Imports System.Net.NetworkInformation
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.InterfaceRenderer
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Firefox
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.IE
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium.PhantomJS
Imports OpenQA.Selenium.Interactions
Imports System.Security.Cryptography.X509Certificates.X509Certificate2
Imports System.Security.Cryptography.X509Certificates
Imports TPITTDSTools.clsDigitalSignature.clsDigitalSignature
Imports System.IO.Compression
Partial Public Class frmForm141
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the controls from the matching Form 26QB row, keyed on lnAssesseeNo, the FY shown in
    ''' lblFY and the three parts of the cboChallanList text. Controls with no matching stored value
    ''' keep what they held before.
    ''' </summary>
    Private Sub LoadForm26QB()
        Dim strSQL As String
        ' Any runtime error in this method jumps to L1, which reports it and resumes at L0 to
        ' leave the method.
        On Error GoTo L1
        ' The list entry is read as ForMonth|TransfereePAN|TransferorPAN. For example, "X | Y | Z"
        ' splits into " X ", " Y " and " Z ", and Trim turns these into "X", "Y" and "Z" for the
        ' three filters.
        If cboChallanList.Text.Contains("|") Then
            ' The table name contains a space, so it must be quoted: square brackets for SQL
            ' Server and backticks for MySQL. The WHERE clause is the same in both branches.
            If blnIsMySql = False Then
                ' Each text value has its single quotes doubled, so a value such as O'Neil stays
                ' inside its SQL string literal. AssesseeNo is inserted unquoted as a number.
                strSQL = "Select * From [Form 26QB] Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY = '" & lblFY.Text.Replace("'", "''") & "' And ForMonth ='" & Trim(cboChallanList.Text.Split("|")(0)).Replace("'", "''") & "' And TransfereePAN='" & Trim(cboChallanList.Text.Split("|")(1)).Replace("'", "''") & "' And TransferorPAN='" & Trim(cboChallanList.Text.Split("|")(2)).Replace("'", "''") & "'"
            Else
                strSQL = "Select * From `Form 26QB` Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY = '" & lblFY.Text.Replace("'", "''") & "' And ForMonth ='" & Trim(cboChallanList.Text.Split("|")(0)).Replace("'", "''") & "' And TransfereePAN='" & Trim(cboChallanList.Text.Split("|")(1)).Replace("'", "''") & "' And TransferorPAN='" & Trim(cboChallanList.Text.Split("|")(2)).Replace("'", "''") & "'"
            End If
        End If

        Dim dt As DataTable
        ' Only row 0 of the returned table is read below. Any further matching rows are ignored.
        dt = GetTable(strSQL)
        ' With no matching row, nothing below runs, and every control keeps its current content.
        If dt.Rows.Count > 0 Then
            txtTransfereePAN.Text = IIf(IsDBNull(dt.Rows(0)!TransfereePAN), "", dt.Rows(0)!TransfereePAN)
            ' Combo boxes follow one pattern. A null or empty stored value sets SelectedIndex to
            ' -1 so that no item shows. Any other value is assigned to Text, which selects the
            ' item with that text when one exists.
            If IIf(IsDBNull(dt.Rows(0)!TransfereePANCatagory), "", dt.Rows(0)!TransfereePANCatagory).ToString = "" Then
                cboTransfereePANCategory.SelectedIndex = -1
            Else
                cboTransfereePANCategory.Text = IIf(IsDBNull(dt.Rows(0)!TransfereePANCatagory), "", dt.Rows(0)!TransfereePANCatagory)
            End If
            txtTransfereeFullName.Text = IIf(IsDBNull(dt.Rows(0)!TransfereeName), "", dt.Rows(0)!TransfereeName)
            If IIf(IsDBNull(dt.Rows(0)!MoreThanOneTransferee), "", dt.Rows(0)!MoreThanOneTransferee).ToString = "" Then
                cboTransferee.SelectedIndex = -1
            Else
                cboTransferee.Text = IIf(IsDBNull(dt.Rows(0)!MoreThanOneTransferee), "", dt.Rows(0)!MoreThanOneTransferee)

            End If
            ' These two columns are read with ToString alone. A DBNull gives an empty string here,
            ' so a null leaves the combo text blank rather than raising an error.
            cboLumpsum.Text = dt.Rows(0)!Lumpsum.ToString
            cboInstallment.Text = dt.Rows(0)!Installment.ToString
            txtTransfereePremises.Text = IIf(IsDBNull(dt.Rows(0)!TransfereePremises), "", dt.Rows(0)!TransfereePremises)
            txtTransfereeFlat.Text = IIf(IsDBNull(dt.Rows(0)!TransfereeFlat), "", dt.Rows(0)!TransfereeFlat)
            txtTransfereeRoad.Text = IIf(IsDBNull(dt.Rows(0)!TransfereeRoad), "", dt.Rows(0)!TransfereeRoad)
            txtTransfereeCity.Text = IIf(IsDBNull(dt.Rows(0)!TransfereeCity), "", dt.Rows(0)!TransfereeCity)
            ' The same null-or-empty test as above, applied to the transferee state.
            If (IIf(IsDBNull(dt.Rows(0)!TransfereeState), "", dt.Rows(0)!TransfereeState).ToString = "") Then
                cboTransfereeState.SelectedIndex = -1
            Else
                cboTransfereeState.Text = IIf(IsDBNull(dt.Rows(0)!TransfereeState), "", dt.Rows(0)!TransfereeState)
            End If
            txtTransfereePIN.Text = IIf(IsDBNull(dt.Rows(0)!TransfereePIN), "", dt.Rows(0)!TransfereePIN)
            txtTransfereeEmail.Text = IIf(IsDBNull(dt.Rows(0)!TransfereeEmailID), "", dt.Rows(0)!TransfereeEmailID)
            txtTransfereeMobileNo.Text = IIf(IsDBNull(dt.Rows(0)!TransfereeMobileNo), "", dt.Rows(0)!TransfereeMobileNo)
            ' Like Lumpsum and Installment, a null residency value becomes an empty combo text.
            cboTransferorResident.Text = dt.Rows(0)!TransferorResident.ToString
            txtTransferorPAN.Text = IIf(IsDBNull(dt.Rows(0)!TransferorPAN), "", dt.Rows(0)!TransferorPAN)
            If IIf(IsDBNull(dt.Rows(0)!TransferorPANCatagory), "", dt.Rows(0)!TransferorPANCatagory).ToString = "" Then
                cboTransferorPANCategory.SelectedIndex = -1
            Else
                cboTransferorPANCategory.Text = IIf(IsDBNull(dt.Rows(0)!TransferorPANCatagory), "", dt.Rows(0)!TransferorPANCatagory)
            End If
            txtTransferorFullName.Text = IIf(IsDBNull(dt.Rows(0)!TransferorName), "", dt.Rows(0)!TransferorName)
            If IIf(IsDBNull(dt.Rows(0)!MoreThanOneTransferor), "", dt.Rows(0)!MoreThanOneTransferor).ToString = "" Then
                cboTransferor.SelectedIndex = -1
            Else
                cboTransferor.Text = IIf(IsDBNull(dt.Rows(0)!MoreThanOneTransferor), "", dt.Rows(0)!MoreThanOneTransferor)
            End If
            txtTransferorPremises.Text = IIf(IsDBNull(dt.Rows(0)!TransferorPremises), "", dt.Rows(0)!TransferorPremises)
            txtTransferorFlat.Text = IIf(IsDBNull(dt.Rows(0)!TransferorFlat), "", dt.Rows(0)!TransferorFlat)
            txtTransferorRoad.Text = IIf(IsDBNull(dt.Rows(0)!TransferorRoad), "", dt.Rows(0)!TransferorRoad)
            txtTransferorCity.Text = IIf(IsDBNull(dt.Rows(0)!TransferorCity), "", dt.Rows(0)!TransferorCity)
            If IIf(IsDBNull(dt.Rows(0)!TransferorState), "", dt.Rows(0)!TransferorState).ToString = "" Then
                cboTransferorState.SelectedIndex = -1
            Else
                cboTransferorState.Text = IIf(IsDBNull(dt.Rows(0)!TransferorState), "", dt.Rows(0)!TransferorState)
            End If
            txtTransferorPIN.Text = IIf(IsDBNull(dt.Rows(0)!TransferorPIN), "", dt.Rows(0)!TransferorPIN)
            txtTransferorEmail.Text = IIf(IsDBNull(dt.Rows(0)!TransferorEmailID), "", dt.Rows(0)!TransferorEmailID)
            txtTransferorMobileNo.Text = IIf(IsDBNull(dt.Rows(0)!TransferorMobileNo), "", dt.Rows(0)!TransferorMobileNo)
            ' The property block follows the same pattern: address fields take the stored text,
            ' with null giving empty text. State and type combos are cleared when their value is
            ' empty.
            If IIf(IsDBNull(dt.Rows(0)!propertyType), "", dt.Rows(0)!propertyType).ToString = "" Then
                cboPropertype.SelectedIndex = -1
            Else
                cboPropertype.Text = IIf(IsDBNull(dt.Rows(0)!propertyType), "", dt.Rows(0)!propertyType)
            End If
            txtPropertyPremises.Text = IIf(IsDBNull(dt.Rows(0)!PropertyPremises), "", dt.Rows(0)!PropertyPremises)
            txtPropertyFlat.Text = IIf(IsDBNull(dt.Rows(0)!PropertyFlat), "", dt.Rows(0)!PropertyFlat)
            txtPropertyRoad.Text = IIf(IsDBNull(dt.Rows(0)!PropertyRoad), "", dt.Rows(0)!PropertyRoad)
            txtPropertyCity.Text = IIf(IsDBNull(dt.Rows(0)!PropertyCity), "", dt.Rows(0)!PropertyCity)
            If IIf(IsDBNull(dt.Rows(0)!PropertyState), "", dt.Rows(0)!PropertyState).ToString = "" Then
                cboPropertyState.SelectedIndex = -1
            Else
                cboPropertyState.Text = IIf(IsDBNull(dt.Rows(0)!PropertyState), "", dt.Rows(0)!PropertyState)
            End If
            txtPropertyPIN.Text = IIf(IsDBNull(dt.Rows(0)!PropertyPIN), "", dt.Rows(0)!PropertyPIN)
            If IIf(IsDBNull(dt.Rows(0)!PaymentType), "", dt.Rows(0)!PaymentType).ToString = "" Then
                cboPayementType.SelectedIndex = -1
            Else
                cboPayementType.Text = IIf(IsDBNull(dt.Rows(0)!PaymentType), "", dt.Rows(0)!PaymentType)
            End If
            ' A date is copied only when its text parses as a date. A null becomes "" and fails
            ' IsDate, so for null or unparseable values the masked box keeps its previous content.
            If (IsDate(IIf(IsDBNull(dt.Rows(0)!DepositDate), "", dt.Rows(0)!DepositDate).ToString)) Then
                txtDepositDate.Text = IIf(IsDBNull(dt.Rows(0)!DepositDate), "__/__/____", dt.Rows(0)!DepositDate)
            End If
            If (IsDate(IIf(IsDBNull(dt.Rows(0)!AgreementDate), "", dt.Rows(0)!AgreementDate).ToString)) Then
                txtAgreementDate.Text = IIf(IsDBNull(dt.Rows(0)!AgreementDate), "", dt.Rows(0)!AgreementDate)
            End If
            ' Val converts each amount to a number, so a null, passed as "", gives 0. A stored
            ' 1500.50 shows as "1500.5", with trailing zeros dropped.
            txtTotalConsideration.Text = Val(IIf(IsDBNull(dt.Rows(0)!TotalConsideration), "", dt.Rows(0)!TotalConsideration))
            txtTotalAmtPaid.Text = Val(IIf(IsDBNull(dt.Rows(0)!TotalAmtPaid), "", dt.Rows(0)!TotalAmtPaid))
            txtTDS.Text = Val(IIf(IsDBNull(dt.Rows(0)!TDS), "", dt.Rows(0)!TDS))
            txtTDSPer.Text = Val(IIf(IsDBNull(dt.Rows(0)!TDSRate), "", dt.Rows(0)!TDSRate))
            txtInterest.Text = Val(IIf(IsDBNull(dt.Rows(0)!Interest), "", dt.Rows(0)!Interest))
            txtFee.Text = Val(IIf(IsDBNull(dt.Rows(0)!Fee), "", dt.Rows(0)!Fee))
            txtTotalPayment.Text = Val(IIf(IsDBNull(dt.Rows(0)!TotalPayement), "", dt.Rows(0)!TotalPayement))
            ' The acknowledgement number is copied as text, with a null giving an empty box.
            txtAckNo.Text = IIf(IsDBNull(dt.Rows(0)!AckNo), "", dt.Rows(0)!AckNo)
            ' The stored code is compared as the strings "True" and "False". "True" checks
            ' optMajor1 and "False" checks optMajor2. Any other value leaves both option buttons
            ' unchanged.
            If Not IsDBNull(dt.Rows(0)!TaxApplicableCode) Then
                If dt.Rows(0)!TaxApplicableCode = "True" Then
                    optMajor1.Checked = True
                Else
                    If dt.Rows(0)!TaxApplicableCode = "False" Then
                        optMajor2.Checked = True
                    End If
                End If
            End If

            ' PaymentMode drives two check boxes so that exactly one of them is set. "True" checks
            ' chkSimultaneousetax and clears chketaxPayment, and "False" does the reverse. A null
            ' or other value leaves both as they were.
            If Not IsDBNull(dt.Rows(0)!PaymentMode) Then
                If dt.Rows(0)!PaymentMode = "True" Then
                    chkSimultaneousetax.Checked = True
                    chketaxPayment.Checked = False
                Else
                    If dt.Rows(0)!PaymentMode = "False" Then
                        chketaxPayment.Checked = True
                        chkSimultaneousetax.Checked = False
                    End If
                End If
            End If
        End If
' Shared exit point, reached on normal completion and after an error has been reported.
L0:     Exit Sub
' On error, the message includes Err.Description and control resumes at L0. Controls filled before
' the failing line keep their new values, so the form may be partly loaded.
L1:     MsgBox("Error at frmForm141: LoadForm26QB" & vbCrLf & Err.Description, vbInformation) : Resume L0
    End Sub


End Class
