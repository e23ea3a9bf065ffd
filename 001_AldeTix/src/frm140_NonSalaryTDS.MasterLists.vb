' Fills the lookup lists behind the non-salary TDS entry sheet and reacts to its combo cells.
' Branch names and deductees for the current assessee and form 26Q are read from
' TDS_DeducteeDetails. The branch chosen in cboBranch, which LoadBranchCombo fills, narrows the
' deductee list that LoadDeducteeMaster binds to cell (2,1) of sprEntry. FillSecMaster builds an
' in-memory section table in lstSecMaster from fixed values. PopulateReasonCertificateNo reads the
' amount, tax and challan cells, gets a status from GetReasonCertificate, and writes reason text
' and residential status into column 3. sprEntry_ComboCloseUp moves the cursor down after certain
' combo cells close.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.CrystalReports.Engine
Imports ICSharpCode.SharpZipLib

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds cboBranch as "All" followed by every distinct non-empty Branch stored for this
    ''' assessee under form 26Q. The assessee number comes from lblAssesseeNo through Val, so a
    ''' blank or non-numeric label yields 0.
    ''' </summary>
    Private Sub LoadBranchCombo()

        ' Clearing first keeps repeated calls from stacking duplicate entries. "All" is added
        ' before any database rows, so it is always the first item, even when the query returns
        ' nothing.
        cboBranch.Items.Clear()
        cboBranch.Items.Add("All")
        Dim strSQL As String = ""

        strSQL = "Select Distinct Branch from TDS_DeducteeDetails Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FormNo='26Q'"
        ' The connection check runs before blnIsMySql is read, because the two branches below use
        ' different reader types and different Connect methods.
        Call CheckDatabaseConnection()
        If blnIsMySql = False Then
            Dim dtrFill As SqlClient.SqlDataReader
            dtrFill = Connect.GetReader(strSQL)
            Do While dtrFill.Read = True
                ' IIf turns a NULL Branch into "". The comparison then drops both NULL and empty
                ' branches, so the combo never shows a blank entry.
                If IIf(IsDBNull(dtrFill("Branch")), "", dtrFill("Branch")) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull(dtrFill("Branch")), "", dtrFill("Branch")))
                End If
            Loop
            ' The reader is closed once the loop ends.
            dtrFill.Close()
        Else
            Dim dtrFillMy As MySql.Data.MySqlClient.MySqlDataReader
            dtrFillMy = Connect.GetReaderMysql(strSQL)
            Do While dtrFillMy.Read = True
                If IIf(IsDBNull(dtrFillMy("Branch")), "", dtrFillMy("Branch")) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull(dtrFillMy("Branch")), "", dtrFillMy("Branch")))
                End If
            Loop
            ' Same loop as the SQL Server branch, using the MySQL reader type.
            dtrFillMy.Close()

        End If
    End Sub

    ''' <summary>
    ''' Loads the deductees for this assessee and form 26Q into a drop-down cell type and attaches
    ''' it to cell (2,1) of sprEntry_Sheet1. The query is chosen by two switches: the branch filter
    ''' in cboBranch and whether hidden deductees are included.
    ''' </summary>
    Private Sub LoadDeducteeMaster()

        Dim strSQL As String = ""

        ' "All", an empty selection and "(Blank)" all mean no branch filter, so every branch of
        ' the assessee is listed.
        If cboBranch.Text = "All" Or cboBranch.Text = "" Or cboBranch.Text = "(Blank)" Then
            ' When hidden deductees are wanted, no HideFlag condition is added. No NULL-handling
            ' function is needed then, so one query serves both databases.
            If chkDeducteeListWithHiddenDeductee.Checked Then
                strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormNo='26Q' Order by DeducteeName"
            Else
                ' A NULL HideFlag counts as not hidden. SQL Server writes this as Isnull(x,0),
                ' while MySQL needs Ifnull, because its ISNULL takes a single argument. That is
                ' the only difference between the two queries.
                If blnIsMySql = False Then
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormNo='26Q' And Isnull(HideFlag,0)=0 Order by DeducteeName"
                Else
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormNo='26Q' And Ifnull(HideFlag,0)=0 Order by DeducteeName"
                End If

            End If


        Else
            If chkDeducteeListWithHiddenDeductee.Checked Then
                ' Apostrophes in the branch name are doubled so they stay inside the string
                ' literal. For example, a branch typed as O'Neil becomes Branch='O''Neil'.
                strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormNo='26Q' And Branch='" & Replace(cboBranch.Text, "'", "''") & "' Order by DeducteeName"
            Else
                ' Same dialect split as the unfiltered case, now with the branch condition added.
                If blnIsMySql = False Then
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormNo='26Q' And Branch='" & Replace(cboBranch.Text, "'", "''") & "' And Isnull(HideFlag,0)=0  Order by DeducteeName"
                Else
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormNo='26Q' And Branch='" & Replace(cboBranch.Text, "'", "''") & "' And Ifnull(HideFlag,0)=0  Order by DeducteeName"
                End If
            End If
        End If


        ' The result goes into the form-level dtPAN, which is replaced on each call. This path
        ' makes one GetTable call whatever blnIsMySql is, unlike the reader split in
        ' LoadBranchCombo.
        dtPAN = Connect.GetTable(strSQL)
        Dim cboCell1 As New ComboBoxCellType
        Dim cboCell2 As New ComboBoxCellType

        ' Editable False keeps the user from typing a name that is not in the list.
        ' Multi-character auto-search and SuggestAppend let typed letters jump to a matching
        ' deductee.
        cboCell1.Editable = False
        cboCell1.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cboCell1.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cboCell1.AutoCompleteSource = AutoCompleteSource.ListItems
        cboCell1.ListWidth = 300
        cboCell1.MaxDrop = 25

        ' The two arrays are parallel and sized from the row count. With zero rows the upper bound
        ' is -1, which gives empty arrays, so the cell ends up with an empty list rather than an
        ' error.
        Dim arrDeduteeName(dtPAN.Rows.Count - 1) As String
        Dim arrDeduteeID(dtPAN.Rows.Count - 1) As String

        Dim cntRow As Integer = 0
        cntRow = 0
        ' Index i in both arrays comes from the same row, so the name shown at position i always
        ' pairs with the ID at position i. A NULL name or ID becomes "".
        For cntRow = 0 To dtPAN.Rows.Count - 1
            arrDeduteeName(cntRow) = IIf(IsDBNull(dtPAN.Rows(cntRow)("DeducteeName")), "", dtPAN.Rows(cntRow)("DeducteeName"))
            arrDeduteeID(cntRow) = IIf(IsDBNull(dtPAN.Rows(cntRow)("ID")), "", dtPAN.Rows(cntRow)("ID"))
        Next

        ' Items are the visible names in DeducteeName order, as sorted by the query. ItemData
        ' carries the matching IDs.
        cboCell1.Items = arrDeduteeName
        cboCell1.ItemData = arrDeduteeID

        ' With ItemData as the editor value, the cell's value is the deductee ID rather than the
        ' displayed name. Code that reads this cell gets the ID, so two deductees with the same
        ' name stay distinct.
        cboCell1.EditorValue = EditorValue.ItemData
        ' Only cell (2,1) gets this combo. The same cell is handled in sprEntry_ComboCloseUp,
        ' where closing it moves the cursor to (3,1).
        sprEntry_Sheet1.Cells(2, 1).CellType = cboCell1
    End Sub

    ''' <summary>
    ''' Appends a fixed table of section entries to lstSecMaster, each holding a TDSSection label, a
    ''' NatureOfPayment description and a ReturnSecCode. Entries are added in ascending
    ''' ReturnSecCode order, and each description ends with a hyphen followed by its own code.
    ''' Nothing here clears lstSecMaster, so each call appends another full set.
    ''' </summary>
    Private Sub FillSecMaster()

        ' Each entry is a separate cls26QSecMasterCorporateModel instance. The variable is
        ' reassigned with New before every block, so the list holds distinct objects rather than
        ' one object added many times.
        Dim objSec As New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[1]"
        objSec.NatureOfPayment = "Any payment of accumulated balance due to an employee-1004"
        objSec.ReturnSecCode = "1004"
        lstSecMaster.Add(objSec)

        ' Creating a new instance here matters. Setting fields on the old object would also change
        ' the entry already in the list.
        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[1(i)]"
        objSec.NatureOfPayment = "Commission or brokerage insurance-1005"
        objSec.ReturnSecCode = "1005"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[1(ii)]"
        objSec.NatureOfPayment = "Commission or brokerage others-1006"
        objSec.ReturnSecCode = "1006"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[2(ii).D(a)]"
        objSec.NatureOfPayment = "Rent on machinery etc.specified person-1008"
        objSec.ReturnSecCode = "1008"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[2(ii).D(b)]"
        objSec.NatureOfPayment = "Rent other than machinery etc.specified person-1009"
        objSec.ReturnSecCode = "1009"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[3(ii)]"
        objSec.NatureOfPayment = "Payment under JDA agreement-1011"
        objSec.ReturnSecCode = "1011"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[3(iii)]"
        objSec.NatureOfPayment = "Compensation on acquisition of immovable property-1012"
        objSec.ReturnSecCode = "1012"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[4(i)]"
        objSec.NatureOfPayment = "Income from units of Mutual Fund-1013"
        objSec.ReturnSecCode = "1013"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[4(ii)]"
        objSec.NatureOfPayment = "Interest from business trust-1014"
        objSec.ReturnSecCode = "1014"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        ' This TDSSection differs from the neighbouring "393(1)[4(ii)]" only by a space, so any
        ' lookup by section text treats them as different keys.
        objSec.TDSSection = "393(1)[4 (ii)]"
        objSec.NatureOfPayment = "Dividend from business trust-1015"
        objSec.ReturnSecCode = "1015"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        ' TDSSection values repeat, as "393(1)[4(ii)]" appears for both 1014 and 1016.
        ' ReturnSecCode is the value that differs between all entries here.
        objSec.TDSSection = "393(1)[4(ii)]"
        objSec.NatureOfPayment = "Certain income in the form of Renting from units of a business trust being a real estate investment trust to a resident unit holder-1016"
        objSec.ReturnSecCode = "1016"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[4(iii)]"
        objSec.NatureOfPayment = "Income from investment fund-1017"
        objSec.ReturnSecCode = "1017"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[4(iv)]"
        objSec.NatureOfPayment = "Income from securitisation trust-1018"
        objSec.ReturnSecCode = "1018"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[5(i)]"
        objSec.NatureOfPayment = "Interest on securities 193-1019"
        objSec.ReturnSecCode = "1019"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[5(ii).D(a)]"
        objSec.NatureOfPayment = "Interest other than securities (senior citizen)-1020"
        objSec.ReturnSecCode = "1020"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[5(ii).D(b)]"
        objSec.NatureOfPayment = "Interest other than securities (others)-1021"
        objSec.ReturnSecCode = "1021"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[5(iii)]"
        objSec.NatureOfPayment = "Any income being interest other than interest on securities-1022"
        objSec.ReturnSecCode = "1022"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[6(i).D(a)]"
        objSec.NatureOfPayment = "Contract payment (Individual/HUF)-1023"
        objSec.ReturnSecCode = "1023"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[6(i).D(b)]"
        objSec.NatureOfPayment = "Contract payment (Others)-1024"
        objSec.ReturnSecCode = "1024"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[6(iii).D(a)]"
        objSec.NatureOfPayment = "Fees for technical services / royalty-1026"
        objSec.ReturnSecCode = "1026"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[6(iii).D(b)]"
        objSec.NatureOfPayment = "Any sum by way (a)fees for professional services or (b)any sum referred to in section 26(2)(h)-1027"
        objSec.ReturnSecCode = "1027"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        ' This shares its TDSSection with the 1027 entry above, so the two can only be told apart
        ' by ReturnSecCode or NatureOfPayment.
        objSec.TDSSection = "393(1)[6(iii).D(b)]"
        objSec.NatureOfPayment = "Any sum by way of remuneration or fees or commission by whatever name called other than those on which tax is deductible under section 392 to a director of a company-1028"
        objSec.ReturnSecCode = "1028"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[7]"
        objSec.NatureOfPayment = "Dividend 194-1029"
        objSec.ReturnSecCode = "1029"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[8(i)]"
        objSec.NatureOfPayment = "Any sum under a life insurance policy,including the sum allocated as bonus on such policy,other than the amount not includible in the total income under Schedule II [Table: Sl. No.2]-1030"
        objSec.ReturnSecCode = "1030"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[8(ii)]"
        objSec.NatureOfPayment = "Any sum for purchase of any goods-1031"
        objSec.ReturnSecCode = "1031"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[8(iv)]"
        objSec.NatureOfPayment = "Any benefit or perquisite,whether convertible into money or not,arising from business or the exercise of a profession of any resident-1033"
        objSec.ReturnSecCode = "1033"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        ' Suffixes such as "Note 6" are part of the TDSSection text itself, not a separate field.
        objSec.TDSSection = "393(1)[8(iv)Note 6]"
        objSec.NatureOfPayment = "Any benefit Or perquisite,whether In cash Or In kind Or partly In cash And partly In kind,whether convertible into money Or Not,arising from business Or the exercise Of a profession Of any resident-1034"
        objSec.ReturnSecCode = "1034"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[8(v)]"
        objSec.NatureOfPayment = "Sale of goods or provision of services by an e commerce participant,facilitated by an e commerce operator through its digital or electronic facility or platform any e commerce operator-1035"
        objSec.ReturnSecCode = "1035"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[8(vi)]"
        objSec.NatureOfPayment = "Any sum by way of consideration for transfer of a virtual digital asset by other than Individual or Hindu Undivided Family-1037"
        objSec.ReturnSecCode = "1037"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(1)[8(vi) Note 6]"
        objSec.NatureOfPayment = "Any sum by way of consideration, whether in cash or in kind or partly in cash and partly in kind,for transfer of a virtual digital asset-1038"
        objSec.ReturnSecCode = "1038"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        ' Entries from here on use the "393(3)" section group instead of "393(1)". The ascending
        ' ReturnSecCode order continues, starting at 1058.
        objSec.TDSSection = "393(3)[1]"
        objSec.NatureOfPayment = "Any income by way of winnings (other than winnings from Sl. No. 2 of the table at section 393(3))from (a) any lottery;or (b) crossword puzzle;or (c) card game and other game of any sort;or(d) gambling or betting of any form or nature whatsoever-1058"
        objSec.ReturnSecCode = "1058"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(3)[1 Note 2]"
        objSec.NatureOfPayment = "Any income by way Of winningsIs made in kind Or cash Is Not sufficient to meet the tax liability And tax has been paid before such winnings are released-1059"
        objSec.ReturnSecCode = "1059"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(3)[2]"
        objSec.NatureOfPayment = "Winnings from online game-1060"
        objSec.ReturnSecCode = "1060"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(3)[2 Note 2]"
        objSec.NatureOfPayment = "Any income by way of winnings from online games, is made in kind or cash is not sufficient to meet the tax liability and tax has been paid before such winnings are released-1061"
        objSec.ReturnSecCode = "1061"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(3)[3]"
        objSec.NatureOfPayment = "Any income by way of winnings from any horse race-1062"
        objSec.ReturnSecCode = "1062"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(3)[4]"
        objSec.NatureOfPayment = "Any income, credited Or paid To a person, who Is Or has been stocking,distributing, purchasing Or selling lottery tickets, by way Of commission, remuneration Or prize (by whatever name called) on such tickets-1063"
        objSec.ReturnSecCode = "1063"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(3)[5.D(a)]"
        objSec.NatureOfPayment = "Payment of certain amounts in cash by bank/ post office / co operative society to a deductee being a co-operative society-1064"
        objSec.ReturnSecCode = "1064"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(3)[5.D(b)]"
        objSec.NatureOfPayment = "Payment of certain amounts in cash by bank/ post office / co operative society to a deductee being a person other than co- operative society-1065"
        objSec.ReturnSecCode = "1065"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(3)[6]"
        objSec.NatureOfPayment = "Any amount referred to in section 80CCA(2)(a) of the Income tax Act, 1961 (43 of 1961).-1066"
        objSec.ReturnSecCode = "1066"
        lstSecMaster.Add(objSec)

        objSec = New cls26QSecMasterCorporateModel
        objSec.TDSSection = "393(3)[7]"
        objSec.NatureOfPayment = "Any sum In the nature Of salary, remuneration, commission, bonus Or interest paid to a partner of the firm or credited to his account (including capital account)-1067"
        objSec.ReturnSecCode = "1067"
        lstSecMaster.Add(objSec)

    End Sub


    ''' <summary>
    ''' After a drop-down closes, moves the active cell one row down in the same column for the
    ''' chosen combo cells. That lets the user continue down the entry form without clicking.
    ''' </summary>
    Private Sub sprEntry_ComboCloseUp(ByVal sender As Object, ByVal e As EditorNotifyEventArgs) Handles sprEntry.ComboCloseUp
        ' While blnShowTransaction is set, the handler does nothing, so the active cell stays put
        ' while a transaction is displayed.
        If blnShowTransaction Then Exit Sub
        Select Case e.Column
            Case 1
                Select Case e.Row
                    ' Cells (2,1) and (3,1) advance to the next row in column 1. For example,
                    ' closing the deductee combo at (2,1) moves to (3,1), and closing (3,1) moves
                    ' to (4,1). The new row comes from ActiveRowIndex, not e.Row, which match when
                    ' the closed combo is the active cell.
                    Case 2, 3
                        sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                End Select
            Case 3
                Select Case e.Row
                    ' Only row 1 of column 3 advances, moving to (2,3), the residential-status
                    ' cell.
                    Case 1
                        sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Fills the reason cell (1,3) and the residential-status cell (2,3) from what
    ''' GetReasonCertificate returns for this assessee, challan, form 26Q, financial year, amount
    ''' paid and TDS.
    ''' </summary>
    Private Sub PopulateReasonCertificateNo()
        Dim strDeducteeStatus As String = ""
        Dim strResidentialStatus As String = ""
        Dim strAmtPaid As String
        Dim strTDS As String
        Dim strChallanNo As String = ""
        ' Amount paid is read from cell (4,5), TDS from (5,7) and the challan number from (1,1).
        ' All three are trimmed so values made only of spaces count as empty.
        strAmtPaid = Trim(sprEntry_Sheet1.Cells(4, 5).Text)
        strTDS = Trim(sprEntry_Sheet1.Cells(5, 7).Text)
        strChallanNo = Trim(sprEntry_Sheet1.Cells(1, 1).Text)
        ' Without both an amount and a TDS value, nothing is looked up and neither target cell is
        ' touched. An empty challan number does not stop the lookup.
        If strAmtPaid = "" Or strTDS = "" Then Exit Sub
        ' Both status strings start as "", so the code below writes only what GetReasonCertificate
        ' sets in them.
        Call GetReasonCertificate(Val(lblAssesseeNo.Text), strChallanNo, "26Q", lblFY.Text, strAmtPaid, strTDS, strDeducteeStatus, strResidentialStatus)
        ' An empty status leaves cell (1,3) as it was. Earlier reason text is not cleared.
        If strDeducteeStatus <> "" Then
            ' Only the first character chooses the text. For example, a returned status of "Y..."
            ' writes the Y reason. A leading letter not listed below, such as "F", leaves the cell
            ' unchanged.
            Select Case Strings.Left(strDeducteeStatus, 1)
                Case "A"
                        sprEntry_Sheet1.Cells(1, 3).Text = "A-if lower deduction or no deduction is on account of a certificate under section 395(1)."
                Case "B"
                        sprEntry_Sheet1.Cells(1, 3).Text = "B-if no deduction is on account of declaration under section 393(6)."
                Case "C"
                        sprEntry_Sheet1.Cells(1, 3).Text = "C-if deduction is on higher rate under section 397(2) on account of non-furnishing of PAN."
                Case "D"
                        sprEntry_Sheet1.Cells(1, 3).Text = "D-if no deduction or lower deduction is on account of payment made to a person or class of person on account of notification issued under section 194A(5) of the Income-tax Act, 1961 or being issued under section 400(1) of the Act."
                Case "E"
                        sprEntry_Sheet1.Cells(1, 3).Text = "E-if no deduction is on account of payment being made to a person referred to in Board Circular No. 3 of 2002 dated 28th June, 2002 or Board Circular No. 11 of 2002 dated 22nd November, 2002 or Board Circular No. 18/2017 dated 29th May, 2017."
                Case "N"
                        sprEntry_Sheet1.Cells(1, 3).Text = "N-if no deduction is on account of payment made to a person referred to in section 393(4) [Table: Sl. No. 18] of the Act or on account of notification issued under fifth proviso to section 194N of the Income-tax Act, 1961."
                Case "O"
                        sprEntry_Sheet1.Cells(1, 3).Text = "O-if no deduction as per the provisions of section 393(4) [Table: Sl. No. 5]."
                Case "P"
                        sprEntry_Sheet1.Cells(1, 3).Text = "P-if no deduction is on account of payment of dividend made to a business trust referred to in section 393(4) [Table: Sl. No. 10(d)] or in view of any notification issued under section 393(4) [Table: Sl. No. 10(e)]."
                Case "Q"
                        sprEntry_Sheet1.Cells(1, 3).Text = "Q-if no deduction is on account of payment made to an entity referred to in section 393(4) Table: [Sl. No. 7(c)(v)]."
                Case "S"
                        sprEntry_Sheet1.Cells(1, 3).Text = "S-if no deduction is in view of the tax being deductible or collectible under any provision of the Act w.r.t. transaction referred in section 393(1) [Table Sl. No. 8(ii)] Note 1(a)."
                Case "T"
                        sprEntry_Sheet1.Cells(1, 3).Text = "T-if no deduction is on account of deductee/payee being transporter. PAN of deductee/payee is mandatory {section 393(4) [Table: Sl. No. 8]}."
                Case "Y"
                        sprEntry_Sheet1.Cells(1, 3).Text = "Y-if no deduction is on account of payment below threshold limit as specified in the Act."
                Case "Z"
                        sprEntry_Sheet1.Cells(1, 3).Text = "Z-if no deduction or lower deduction is on account of payment in view of notification issued under section 400(1) of the Act."
            End Select
        End If
        ' Residential status is copied as returned, and only when non-empty. Otherwise cell (2,3)
        ' keeps its previous value.
        If strResidentialStatus <> "" Then
            sprEntry_Sheet1.Cells(2, 3).Text = strResidentialStatus
        End If


    End Sub

End Class
