' Supplies the non-salary TDS form's master list of deduction sections, moves the grid's active
' cell after certain dropdowns close, and fills a row's reason and certificate cells from a stored
' lookup. FillSecMaster appends fixed section records to lstSecMaster, choosing the 194N and 194NF
' descriptions by the financial-year label and the quarter combo. PopulateReasonCertificateNo
' reads the section, deductee status and TAN from fixed cells of sprEntry_Sheet1 and passes them,
' with the assessee number and "26Q", to GetReasonCertificate. It then writes a full reason
' description into cell (1,3) and the certificate number into cell (2,3). ComboCloseUp advances
' focus down column 1 or column 3, so after a reason is picked in (1,3) the cursor lands on the
' certificate cell (2,3).
Imports System.Math
Imports Microsoft.Win32
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports RestSharp
Imports Newtonsoft.Json

Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends every section record to lstSecMaster in a fixed order, so the list's order is the
    ''' order the records are added here. Nothing in this method empties lstSecMaster first, so a
    ''' second call would append the whole set again; a caller that wants one copy must clear the
    ''' list or call this once. lblFY.Text and cboQuarter.Text must already hold their final values,
    ''' because they are read while the list is built.
    ''' </summary>
    Private Sub FillSecMaster()
        ' Each record carries three strings: TDSSection is the section as shown to the user,
        ' NatureOfPayment is the description text, and ReturnSecCode is the short code kept
        ' alongside it, for example "194A" paired with "94A".
        Dim clsSecRec As New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "193"
        clsSecRec.NatureOfPayment = "Interest on securities u/s -193"
        clsSecRec.ReturnSecCode = "193"
        lstSecMaster.Add(clsSecRec)

        ' A new object is needed before every block because the list stores references. Reusing
        ' the previous instance would overwrite the fields of the record already added, and the
        ' list would end up holding the same object many times.
        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194"
        clsSecRec.NatureOfPayment = "Dividend u/s -194"
        clsSecRec.ReturnSecCode = "194"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194A"
        clsSecRec.NatureOfPayment = "Interest other than interest on securities u/s -194A"
        clsSecRec.ReturnSecCode = "94A"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194B"
        clsSecRec.NatureOfPayment = "Winnings from lotteries and crossword puzzles u/s -194B"
        clsSecRec.ReturnSecCode = "94B"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194BB"
        clsSecRec.NatureOfPayment = "Winnings from horse race u/s -194BB"
        clsSecRec.ReturnSecCode = "4BB"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        ' TDSSection is not unique in this list. "194C" appears three times, here and in the next
        ' two blocks, told apart only by NatureOfPayment and the ReturnSecCodes "94C1", "94C2" and
        ' "94C3". Any lookup by TDSSection alone will match more than one record.
        clsSecRec.TDSSection = "194C"
        clsSecRec.NatureOfPayment = "Payment of contractors and sub contractors u/s -194C"
        clsSecRec.ReturnSecCode = "94C1"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194C"
        clsSecRec.NatureOfPayment = "Payment of contractors and sub contractors for Transporter u/s -194C"
        clsSecRec.ReturnSecCode = "94C2"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194C"
        clsSecRec.NatureOfPayment = "Payment of contractors and sub contractors for Transporter owns > 10 Goods Carriages u/s -194C"
        clsSecRec.ReturnSecCode = "94C3"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194D"
        clsSecRec.NatureOfPayment = "Insurance Commission u/s -194D"
        clsSecRec.ReturnSecCode = "94D"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194EE"
        clsSecRec.NatureOfPayment = "Payments in respect of deposits under National Savings Schemes u/s -194EE"
        clsSecRec.ReturnSecCode = "4EE"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194F"
        clsSecRec.NatureOfPayment = "Payments on account of re purchase of Units by Mutual Funds or UTI u/s -194F"
        clsSecRec.ReturnSecCode = "94F"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194G"
        clsSecRec.NatureOfPayment = "Commission, prize etc., on sale of lottery tickets u/s -194G"
        clsSecRec.ReturnSecCode = "94G"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194H"
        clsSecRec.NatureOfPayment = "Commission or Brokerage u/s -194H"
        clsSecRec.ReturnSecCode = "94H"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        ' "194I" is also added twice, once for plant and machinery with code "4IA" and once for
        ' land or building with "4IB", so ReturnSecCode is what separates them.
        clsSecRec.TDSSection = "194I"
        clsSecRec.NatureOfPayment = "Rent of Plant and Machinery u/s -194I"
        clsSecRec.ReturnSecCode = "4IA"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194I"
        clsSecRec.NatureOfPayment = "Rent of Land or Building or Furniture or Fitting u/s -194I"
        clsSecRec.ReturnSecCode = "4IB"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194J"
        clsSecRec.NatureOfPayment = "Fees for Professional or Technical Services u/s -194J"
        clsSecRec.ReturnSecCode = "94J"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194J(a)"
        clsSecRec.NatureOfPayment = "Fees for Technical Services, royalty for sale, distribution or exhibition of cinematographic films and call centre (@2%) u/s -194J(a)"
        clsSecRec.ReturnSecCode = "4JA"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194J(b)"
        clsSecRec.NatureOfPayment = "Fee for professional service or royalty etc (@10%) u/s -194J(b)"
        clsSecRec.ReturnSecCode = "4JB"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194LA"
        clsSecRec.NatureOfPayment = "Payment of Compensation on acquisition of certain immovable property u/s -194LA"
        clsSecRec.ReturnSecCode = "94L"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        ' The three 194LBA entries are distinct TDSSection strings, "194LBA(a)", "194LBA(b)" and
        ' "194LBA", with codes "BA1", "BA2" and "4BA", so a match on the plain "194LBA" does not
        ' pick up the (a) or (b) rows.
        clsSecRec.TDSSection = "194LBA(a)"
        clsSecRec.NatureOfPayment = "Certain income from units of a business trust(@5%)-BA1"
        clsSecRec.ReturnSecCode = "BA1"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194LBA(b)"
        clsSecRec.NatureOfPayment = "Certain income in the form of dividend from units of a business trust(@10%)-BA2"
        clsSecRec.ReturnSecCode = "BA2"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194LBA"
        clsSecRec.NatureOfPayment = "Certain income from units of a business trust u/s -194LBA"
        clsSecRec.ReturnSecCode = "4BA"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194DA"
        clsSecRec.NatureOfPayment = "Tax Deduction from payment of life insurance policy u/s -194DA"
        clsSecRec.ReturnSecCode = "4DA"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "192A"
        clsSecRec.NatureOfPayment = "Payment of AccumulatedBalance Due  to an Employee by EPF u/s -192A"
        clsSecRec.ReturnSecCode = "2AA"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194LBB"
        clsSecRec.NatureOfPayment = "Income in respect of units of investment fund u/s-LBB"
        clsSecRec.ReturnSecCode = "LBB"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194LBC"
        clsSecRec.NatureOfPayment = "Income in respect of investment in securitization trust u/s-LBC"
        clsSecRec.ReturnSecCode = "LBC"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194IC"
        clsSecRec.NatureOfPayment = "Payment under specified agreement u/s-4IC"
        clsSecRec.ReturnSecCode = "4IC"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194N"
        ' This is a string comparison, not a numeric one. It orders years correctly only while
        ' lblFY.Text keeps the fixed "YYYY-YYYY" digit format. For example, "2018-2019" <
        ' "2019-2020" is true because '8' < '9' at the fourth character, so the older withdrawal
        ' wording is used; "2019-2020" and later take the Else branch.
        If lblFY.Text < "2019-2020" Then
            clsSecRec.NatureOfPayment = "Payment of certain amounts in cash i.e. TDS on cash withdrawal in excess of Rs 1 crore u/s-194N"
        Else
            clsSecRec.NatureOfPayment = "Payment of certain amounts in cash other than cases covered by first proviso or third proviso u/s-194N"
        End If
        clsSecRec.ReturnSecCode = "94N"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194NF"
        ' Both conditions must hold for the longer wording. With FY "2020-2021" and quarter "Q2"
        ' it is chosen. With "Q1" in the same year, or with "2019-2020" in any quarter, the
        ' shorter wording is used. Both operands of And are evaluated, which is harmless here
        ' because neither has side effects.
        If lblFY.Text >= "2020-2021" And cboQuarter.Text <> "Q1" Then
            clsSecRec.NatureOfPayment = "Payment of certain amounts in cash to non-filers  except in case of co-operative societies u/s-194NF"
        Else
            clsSecRec.NatureOfPayment = "Payment of certain amounts in cash to non filers u/s-194NF"
        End If

        clsSecRec.ReturnSecCode = "4NF"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194K"
        clsSecRec.NatureOfPayment = "Income From Mutual Fund Units u/s-194K"
        clsSecRec.ReturnSecCode = "94K"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194O"
        clsSecRec.NatureOfPayment = "TDS on E commerce transations u/s-194O"
        clsSecRec.ReturnSecCode = "94O"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194Q"
        clsSecRec.NatureOfPayment = "TDS on payment of certain sum for purchase of goods u/s-194Q"
        clsSecRec.ReturnSecCode = "94Q"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194R"
        clsSecRec.NatureOfPayment = "TDS on benefit or perquisite in respect of business or profession-194R"
        clsSecRec.ReturnSecCode = "94R"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194S"
        clsSecRec.NatureOfPayment = "TDS On Payment on transfer of Virtual Digital Asset-194S"
        clsSecRec.ReturnSecCode = "94S"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194BP"
        clsSecRec.NatureOfPayment = "Winnings from lotteries and crossword puzzles where consideration is made in kind or cash is not sufficient to meet the tax liability and tax has been paid before such winnings are released-194BP"
        clsSecRec.ReturnSecCode = "4BP"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194RP"
        clsSecRec.NatureOfPayment = "Benefits or perquisites of business or profession where such benefit is provided in kind or where part in cash is not sufficient to meet tax liability and tax required to be deducted is paid before such benefit is released-194RP"
        clsSecRec.ReturnSecCode = "4RP"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194SP"
        clsSecRec.NatureOfPayment = "Payment for transfer of virtual digital asset where payment is in kind or in exchange of another virtual digital asset and tax required to be deducted is paid before such payment is released-194SP"
        clsSecRec.ReturnSecCode = "4SP"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194BA"
        clsSecRec.NatureOfPayment = "Winnings from online games-194BA"
        clsSecRec.ReturnSecCode = "9BA"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194BAP"
        clsSecRec.NatureOfPayment = "Net Winnings from online games where the net winnings are made in kind or cash is not sufficient to meet the tax liability and tax has been paid before such net winnings are released-194BAP"
        clsSecRec.ReturnSecCode = "4AP"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194NC"
        clsSecRec.NatureOfPayment = "Payment of certain amounts in cash to co-operative societies not covered by first proviso-194NC"
        clsSecRec.ReturnSecCode = "4NC"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194NFT"
        clsSecRec.NatureOfPayment = "Payment of certain amount in cash to non-filers being co-operative societies-194NFT"
        clsSecRec.ReturnSecCode = "9FT"
        lstSecMaster.Add(clsSecRec)

        clsSecRec = New cls26QSecMasterCorporateModel
        clsSecRec.TDSSection = "194T"
        clsSecRec.NatureOfPayment = "Payment of salary, remuneration, commission, bonus or interest to a partner of the firm-94T"
        clsSecRec.ReturnSecCode = "94T"
        lstSecMaster.Add(clsSecRec)

    End Sub

    ''' <summary>
    ''' Moves the active cell one row down in the same column after a combo closes in specific
    ''' cells, so entry can continue without clicking. The new row is computed from ActiveRowIndex
    ''' rather than e.Row, so the move assumes the closed combo is the active cell.
    ''' </summary>
    Private Sub sprEntry_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboCloseUp
        On Error GoTo Err_Renamed

        ' While a stored transaction is being shown, no focus movement happens, so loading data
        ' into combos does not jump the cursor around.
        If blnShowTransaction = True Then
            Exit Sub
        End If

        If e.Column = 1 Then
            Select Case e.Row
                ' Only rows 2 and 3 of column 1 advance. Closing the combo in row 2 moves to row
                ' 3, and closing it in row 3 moves to row 4; other rows of column 1 stay put.
                Case 2, 3
                    sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
            End Select
        End If

        If e.Column = 3 Then
            Select Case e.Row
                ' Row 1 of column 3 is the reason cell that PopulateReasonCertificateNo writes.
                ' Moving to row 2 of column 3 places the cursor on the certificate-number cell.
                Case 1
                    sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
            End Select
        End If

Exit_Renamed:
        Exit Sub
' Any runtime error in the handler is shown as a message. Resume then jumps to the exit label,
' clearing the error, so the event ends without rethrowing.
Err_Renamed:
        MsgBox("Error at frmNonSalaryTDS : sprEntry_ComboCloseUp " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Renamed
    End Sub

    ''' <summary>
    ''' Prefills the reason text and certificate number for the current entry from stored data for
    ''' the same assessee, TAN, "26Q" return, financial year, section and deductee status. Cells are
    ''' only written when the lookup returns a value, so anything the user already typed stays
    ''' unless replaced.
    ''' </summary>
    Private Sub PopulateReasonCertificateNo()
        On Error GoTo Err_Renamed

        Dim strReasonCode As String = ""
        Dim strCertificateNo As String = ""
        Dim strSection, strDeducteeStatus As String
        Dim strTAN As String = ""

        ' Fixed cell positions define the inputs: section at (4,5), deductee status at (5,7) and
        ' TAN at (1,1). Trim keeps stray spaces from turning a blank cell into a non-empty value
        ' or from spoiling the match.
        strSection = Trim(sprEntry_Sheet1.Cells(4, 5).Text)
        strDeducteeStatus = Trim(sprEntry_Sheet1.Cells(5, 7).Text)
        strTAN = Trim(sprEntry_Sheet1.Cells(1, 1).Text)

        ' Without both section and deductee status there is nothing to match on, so the method
        ' returns without calling the lookup and leaves both target cells unchanged. An empty TAN
        ' does not stop it.
        If strSection = "" Or strDeducteeStatus = "" Then
            Exit Sub
        End If

        ' strReasonCode and strCertificateNo start as empty strings and are only read back after
        ' this call. Val turns lblAssesseeNo.Text into a number and yields 0 when the text does
        ' not start with digits.
        Call GetReasonCertificate(Val(lblAssesseeNo.Text), strTAN, "26Q", lblFY.Text, strSection, strDeducteeStatus, strReasonCode, strCertificateNo)

        If strReasonCode <> "" Then
            ' Only the first character of the stored reason code chooses the text. For example, a
            ' code beginning "C" writes the non-availability-of-PAN description. A first letter
            ' not listed below matches no Case and leaves cell (1,3) as it was.
            Select Case Strings.Left(strReasonCode, 1)
                Case "A"
                    sprEntry_Sheet1.Cells(1, 3).Text = "A - In case of lower deduction/no deduction on account of certificate under section 197"
                Case "B"
                    sprEntry_Sheet1.Cells(1, 3).Text = "B - In case of no deduction on account of declaration under section 197A. Allowed only for section 194, 194A, 194EE and 193"
                Case "C"
                    sprEntry_Sheet1.Cells(1, 3).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                Case "T"
                    sprEntry_Sheet1.Cells(1, 3).Text = "T - In case of Transporter transaction and valid PAN is provided"
                Case "Y"
                    sprEntry_Sheet1.Cells(1, 3).Text = "Y - Transaction where tax not been deducted as amount paid/credited to the vendor/party has not exceeded the threshold limit. "
                Case "S"
                    sprEntry_Sheet1.Cells(1, 3).Text = "S  - For software acquired under section 194J (Notification 21/2012)."
                Case "Z"
                    sprEntry_Sheet1.Cells(1, 3).Text = "Z - In case of no deduction on account of payment under section 197A (1F)."
                Case "R"
                    sprEntry_Sheet1.Cells(1, 3).Text = "R - In case of deduction on Interest Income for Senior Citizens u/s 194A"
                Case "N"
                    ' The same ordered string comparison on the "YYYY-YYYY" label is used here.
                    ' "2023-2024" and later get the wording that ties N to 194NC and 194NFT, while
                    ' "2022-2023" gets the shorter text.
                    If lblFY.Text >= "2023-2024" Then
                        sprEntry_Sheet1.Cells(1, 3).Text = "N - Reason for non-deduction/lower deduction/higher deduction/threshold sec 194N.This is applicable for section code 194NC & 194NFT. This is applicable from FY 23-24 Q1 onwards."
                    Else
                        sprEntry_Sheet1.Cells(1, 3).Text = "N - Reason for non-deduction/lower deduction/higher deduction/threshold sec 194N"
                    End If
                Case "D"
                    sprEntry_Sheet1.Cells(1, 3).Text = "D - In case of no deduction / lower deduction is on account of payment made to a person or class of person on accont of notification issued under sub-section (5) of section 194A"
                Case "O"
                    sprEntry_Sheet1.Cells(1, 3).Text = "O - No deduction is as per the provisions of sub-section (2A) of section 194LBA"
                Case "E"
                    sprEntry_Sheet1.Cells(1, 3).Text = "E - In case of no deduction is on account of payment being made to a person Circular no. 3/2002,11/2002,18/2017"
                Case "M"
                    ' As with "N", years from "2023-2024" onward get the M wording that names
                    ' section code 194NFT; earlier years get the plain notification text.
                    If lblFY.Text >= "2023-2024" Then
                        sprEntry_Sheet1.Cells(1, 3).Text = "M - No deduction or lower deduction is on account of notification issued under second proviso to section 194N.This is applicable for section code 194NFT. This is applicable from FY 23-24 Q1 onwards."
                    Else
                        sprEntry_Sheet1.Cells(1, 3).Text = "M - No deduction or lower deduction is on account of notification issued under second proviso to section 194N"
                    End If
                Case "P"
                    sprEntry_Sheet1.Cells(1, 3).Text = "P - No deduction on payment of dividend made to a business trust referred to in u/s 194 clause (d) of second proviso or in view of any notification issuedu/s 194 clause (e)"
                Case "Q"
                    sprEntry_Sheet1.Cells(1, 3).Text = "Q - No deduction in view of payment made to an entity referred to in clause (x) of sub-section (3) of section 194A"
                Case "U"
                    sprEntry_Sheet1.Cells(1, 3).Text = "U - If the deduction is on higher rate in view of section 206AB for non-filing of return of income"
            End Select
        End If

        ' The certificate cell is overwritten only with a non-empty result, so an empty lookup
        ' does not erase a certificate number already in (2,3).
        If strCertificateNo <> "" Then
            sprEntry_Sheet1.Cells(2, 3).Text = strCertificateNo
        End If

Exit_Renamed:
        Exit Sub
Err_Renamed:
        ' As in the combo handler, the error is reported and Resume leaves through the exit label.
        ' A failure inside GetReasonCertificate can therefore leave the reason written and the
        ' certificate not yet written.
        MsgBox("Error at frmNonSalaryTDS- PopulateReasonCertificateNo : " & vbCrLf & Err.Description)
        Resume Exit_Renamed
    End Sub


End Class
