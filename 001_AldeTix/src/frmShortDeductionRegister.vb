' Keeps a register of lower, nil or higher-rate deduction entries for one assessee and financial
' year in a FarPoint Spread grid, with one register per form type. Load sets up the date columns
' and shared look, picks the first form type and the deductee-list source, then fills the Section
' and Reason drop-downs and reads the stored rows. Changing the form type reruns the deductee
' list, both drop-downs and the register load, while changing the list source reruns only the
' deductee list. Grid columns 0 to 14 line up with the fifteen fields LoadRegister selects, and
' column 0 holds the database ID that SaveRegister and the row delete use to tell stored rows from
' new ones. dtPAN is filled by LoadDeducteeList and read when a name is picked, to fill in that
' name's PAN.
Imports FarPoint.Win.Spread.CellType

Public Class frmShortDeductionRegister

    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deductee names and PANs from the last LoadDeducteeList run. ComboCloseUp looks a picked name
    ''' up here, so it has to match the list currently shown in column 6.
    ''' </summary>
    Dim dtPAN As New DataTable
    ''' <summary>
    ''' True while Load sets the combo boxes, so cboFormType_SelectedIndexChanged skips its reload
    ''' during setup. Load clears it again on both its normal and error paths.
    ''' </summary>
    Dim blnFormLoad As Boolean

    ''' <summary>
    ''' Fills the column 6 drop-down with deductee names from the source chosen in cboNameFrom and
    ''' keeps the matching PANs in dtPAN for later lookup.
    ''' </summary>
    Private Sub LoadDeducteeList()
        On Error GoTo L1
        ' With no source or no form type there is no query to run. During Load this means the list
        ' is only built after cboFormType has been set.
        If cboNameFrom.SelectedIndex = -1 Then Exit Sub
        If cboFormType.Text = "" Then Exit Sub

        Dim strSQL As String = ""

        Select Case cboNameFrom.SelectedIndex
            Case 1 ' From Deductee Master
                ' Master entries are filtered by the current assessee number and form type.
                ' Doubling any single quote keeps the form text from ending the SQL string
                ' literal.
                strSQL = "Select Distinct PAN, DeducteeName as DName " & _
                        "from TDS_DeducteeDetails Where AssesseeNo=" & Val(lblAssesseeNo.Text) & _
                        " And FormNo='" & cboFormType.Text.Replace("'", "''") & "' order by DeducteeName"

            Case 0 ' From Assessee Index
                ' The index source lists every assessee that is not hidden, and a null HideFlag
                ' counts as not hidden. The null test is spelled Isnull or Ifnull depending on
                ' whether the connection is MySQL.
                If GalreRen_TDS.blnIsMySql = False Then
                    strSQL = "Select Distinct PAN, Assessee_Name as DName " & _
                             "from TDS_AssesseeInfo Where Isnull(HideFlag,0)=0  order by Assessee_Name"
                Else
                    strSQL = "Select Distinct PAN, Assessee_Name as DName " & _
                             "from TDS_AssesseeInfo Where Ifnull(HideFlag,0)=0  order by Assessee_Name"
                End If
        End Select

        ' Replaces the shared table, so PANs from an earlier list are no longer available to
        ' ComboCloseUp.
        dtPAN = Connect.GetTable(strSQL)

        Dim cmb As New ComboBoxCellType
        Dim [ctype] As New ComboBoxCellType

        cmb.Editable = True
        cmb.AutoCompleteSource = AutoCompleteSource.ListItems
        cmb.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cmb.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmb.ListWidth = 150

        ' Column 6 gets this editable list, which holds display names only. The PAN for a name is
        ' found later from dtPAN.
        [ctype].Editable = True
        [ctype].ListWidth = 400

        ' The arrays are sized to the row count. With no rows the upper bound is -1, which gives
        ' empty arrays, so an empty query yields an empty drop-down rather than an error.
        Dim strPan(dtPAN.Rows.Count - 1) As String
        Dim strName(dtPAN.Rows.Count - 1) As String
        Dim i As Integer = 0

        For i = 0 To dtPAN.Rows.Count - 1
            ' A null PAN or name becomes an empty string, so the lists hold no DBNull values.
            strPan(i) = IIf(IsDBNull(dtPAN.Rows(i)("PAN")) = True, "", dtPAN.Rows(i)("PAN"))
            strName(i) = IIf(IsDBNull(dtPAN.Rows(i)("DName")) = True, "", dtPAN.Rows(i)("DName"))
        Next

        ' The cell type is assigned before its Items are set. The column is given the same object
        ' whose Items are filled next.
        sprRegister_Sheet1.Columns(6).CellType = [ctype]
        [ctype].Items = strName
L0:
        Exit Sub
L1:
        ' On any failure only the method name is shown and the method returns. If the failure
        ' comes before the assignment above, column 6 keeps its previous list.
        MsgBox("frmShortDeductionRegister - LoadDeducteeList")
        Resume L0
    End Sub

    ''' <summary>
    ''' Builds the Section drop-down for column 8 from a fixed list per form type. An empty or
    ''' unlisted form type leaves the column's current cell type as it was.
    ''' </summary>
    Private Sub PopulateSection()
        If cboFormType.Text = "" Then Exit Sub

        Dim strSearch As String = ""

        Dim cmb As New ComboBoxCellType
        cmb.Editable = True
        cmb.AutoCompleteSource = AutoCompleteSource.ListItems
        cmb.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cmb.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmb.ListWidth = 500

        Dim i As Integer = 0
        Dim intCount As Integer
        ' intCount is the highest index, not the count. Dim strSection(n) makes n+1 slots, so for
        ' "140" a bound of 39 gives 40 entries, matching the assignments 0 to 39 below; "138" with
        ' 3 gives 4.
        If cboFormType.Text = "140" Then
            intCount = 39
        ElseIf cboFormType.Text = "138" Then
            intCount = 3
        ElseIf cboFormType.Text = "144" Then
            intCount = 29
        ElseIf cboFormType.Text = "143" Then
            intCount = 24
        Else
            Exit Sub
        End If


        Dim strSection(intCount) As String


        ' Each entry's leading number and section reference are part of the displayed text.
        ' SaveRegister stores that whole text in the Section field.
        If cboFormType.Text = "138" Then
            strSection(0) = "1001-392 Payment to Government employees other than Union Government employees"
            strSection(1) = "1002-392 Payment to employees other than Government employees"
            strSection(2) = "1003-392 Payment to Indian Government employees"
            strSection(3) = "1032-393(1) [8(iii)] Payment to Specified Senior Citizen"

        ElseIf cboFormType.Text = "140" Then
            strSection(0) = "1004-392(7) Any payment of accumulated balance due to an employee"
            strSection(1) = "1005-393(1)[1(i)] Commission or brokerage insurance"
            strSection(2) = "1006-393(1)[1(ii)] Commission or brokerage others"
            strSection(3) = "1008-393(1)[2(ii).D(a)] Rent on machinery etc. specified person"
            strSection(4) = "1009-393(1)[2(ii).D(b)] Rent other than machinery etc. specified person"
            strSection(5) = "1011-393(1)[3(ii)] Payment on any consideration not being consideration in kind under the agreement referred to in section 67(14)"
            strSection(6) = "1012-393(1)[3(iii)] Payment of compensation on acquisition of certain immovable property"
            strSection(7) = "1013-393(1)[4(i)] Income payable to a resident assessee in respect of units of a specified mutual fund or specified company"
            strSection(8) = "1014-393(1)[4(ii)] Interest from units of a business trust to a resident unit holder"
            strSection(9) = "1015-393(1)[4(ii)] Dividend from units of a business trust to a resident unit holder"
            strSection(10) = "1016-393(1)[4(ii)] Renting from units of a business trust(REIT) to a resident unit holder"
            strSection(11) = "1017-393(1)[4(iii)] Income in respect of units of an investment fund payable to its unitholder"
            strSection(12) = "1018-393(1)[4(iv)] Income in respect of an investment in a securitisation trust to an investor"
            strSection(13) = "1019-393(1)[5(i)] Any income by way of interest on securities"
            strSection(14) = "1020-393(1)[5(ii).D(a)] Interest other than securities senior citizen"
            strSection(15) = "1021-393(1)[5(ii).D(b)] Interest other than securities other than senior citizen"
            strSection(16) = "1022-393(1)[5(iii)] Interest other than interest on securities"
            strSection(17) = "1023-393(1)[6(i).D(a)] Contract payment individual or HUF contractor"
            strSection(18) = "1024-393(1)[6(i).D(b)] Contract payment other than individual or HUF contractor"
            strSection(19) = "1026-393(1)[6(iii).D(a)] Fees for technical services royalty call centre"
            strSection(20) = "1027-393(1)[6(iii).D(b)] Fees for professional services or section 26(2)(h)"
            strSection(21) = "1028-393(1)[6(iii).D(b)] Director remuneration fees commission"
            strSection(22) = "1029-393(1)[7] Dividends including preference shares"
            strSection(23) = "1030-393(1)[8(i)] Sum under life insurance policy"
            strSection(24) = "1031-393(1)[8(ii)] Purchase of goods"
            strSection(25) = "1033-393(1)[8(iv)] Benefit or perquisite arising from business or profession"
            strSection(26) = "1034-393(1)[8(iv) Note 6] Benefit or perquisite in cash or kind"
            strSection(27) = "1035-393(1)[8(v)] E commerce operator payments"
            strSection(28) = "1037-393(1)[8(vi)] Transfer of virtual digital asset other than individual or HUF"
            strSection(29) = "1038-393(1)[8(vi) Note 6] Transfer of virtual digital asset cash or kind"
            strSection(30) = "1058-393(3)[1] Winnings from lottery crossword card game gambling"
            strSection(31) = "1059-393(3)[1 Note 2] Winnings in kind tax paid before release"
            strSection(32) = "1060-393(3)[2] Winnings from online game"
            strSection(33) = "1061-393(3)[2 Note 2] Online game winnings in kind tax paid before release"
            strSection(34) = "1062-393(3)[3] Winnings from horse race"
            strSection(35) = "1063-393(3)[4] Commission remuneration prize on lottery tickets"
            strSection(36) = "1064-393(3)[5.D(a)] Cash payment by bank/post office/co op society to co op society"
            strSection(37) = "1065-393(3)[5.D(b)] Cash payment by bank/post office/co op society to others"
            strSection(38) = "1066-393(3)[6] Amount referred to in section 80CCA(2)(a)"
            strSection(39) = "1067-393(3)[7] Salary remuneration commission bonus interest to partner"
        ElseIf cboFormType.Text = "144" Then
            strSection(0) = "1004 - 392(7) Any payment of accumulated balance due to an employee"
            strSection(1) = "1039 - 393(2)[1] Any income referred to in section 211"
            strSection(2) = "1040 - 393(2)[2] Interest on foreign currency loan / long-term infrastructure bond / approved long-term bond"
            strSection(3) = "1041 - 393(2)[3] Interest on rupee denominated bond (before 1 July 2023)"
            strSection(4) = "1042 - 393(2)[4.E(a)] Interest on long-term bond / rupee bond listed in IFSC (1 Apr 2020 to 30 Jun 2023)"
            strSection(5) = "1043 - 393(2)[4.E(b)] Interest on long-term bond / rupee bond listed in IFSC (on or after 1 July 2023)"
            strSection(6) = "1044 - 393(2)[5] Any income by way of interest"
            strSection(7) = "1045 - 393(2)[6.E(a)] Distributed income u/s 223 (Schedule V Sl. 3.B(a))"
            strSection(8) = "1046 - 393(2)[6.E(b)] Distributed income u/s 223 (Schedule V Sl. 3.B(b))"
            strSection(9) = "1047 - 393(2)[7] Distributed income u/s 223 (Schedule V Sl. 4)"
            strSection(10) = "1048 - 393(2)[8] Income in respect of units of investment fund (other than exempt portion)"
            strSection(11) = "1049 - 393(2)[9] Income from securitisation trust u/s 221"
            strSection(12) = "1050 - 393(2)[10] Income from specified Mutual Fund units / specified company"
            strSection(13) = "1051 - 393(2)[11] Income in respect of units u/s 208"
            strSection(14) = "1052 - 393(2)[12] Long-term capital gains on transfer of units u/s 208"
            strSection(15) = "1053 - 393(2)[13] Interest / dividend on bonds or GDR u/s 209"
            strSection(16) = "1054 - 393(2)[14] LTCG on transfer of bonds or GDR u/s 209"
            strSection(17) = "1055 - 393(2)[15] Income in respect of securities u/s 210(1)"
            strSection(18) = "1056 - 393(2)[16] Income in respect of securities u/s 210(1)"
            strSection(19) = "1057 - 393(2)[17] Other interest or sum (other than salaries)"
            strSection(20) = "1058 - 393(3)[1] Winnings from lottery, crossword, card game, gambling, betting (other than online game)"
            strSection(21) = "1059 - 393(3)[1 Note 2] Winnings (in kind/insufficient cash with tax paid before release)"
            strSection(22) = "1060 - 393(3)[2] Winnings from online game"
            strSection(23) = "1061 - 393(3)[2 Note 2] Online game winnings (in kind/insufficient cash with tax paid before release)"
            strSection(24) = "1062 - 393(3)[3] Winnings from horse race"
            strSection(25) = "1063 - 393(3)[4] Commission/remuneration/prize on lottery tickets"
            strSection(26) = "1064 - 393(3)[5.D(a)] Cash payment by bank/post office/co-op society to co-op society"
            strSection(27) = "1065 - 393(3)[5.D(b)] Cash payment by bank/post office/co-op society to other persons"
            strSection(28) = "1066 - 393(3)[6] Amount referred to in section 80CCA(2)(a)"
            strSection(29) = "1067 - 393(3)[7] Salary/commission/bonus/interest"
        ElseIf cboFormType.Text = "143" Then
            strSection(0) = "1068-394(1)[1] Sale of alcoholic liquor for human consumption"
            strSection(1) = "1069-394(1)[2] Sale of tendu leaves."
            strSection(2) = "1070-394(1)[3] Sale of timber obtained under a forest lease"
            strSection(3) = "1071-394(1)[3] Sale of timber obtained by any mode other than a forest lease"
            strSection(4) = "1072-394(1)[3] Sale of any other forest produce (not being timber or tendu leaves) obtained under a forest lease"
            strSection(5) = "1073-394(1)[4] Sale of scrap"
            strSection(6) = "1074-394(1)[5] Sale of minerals, being coal or lignite or iron ore"
            strSection(7) = "1075-394(1)[6.D(a)] Sale consideration exceeding threshold limit in case of sale of motor vehicle"
            strSection(8) = "1076-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of wrist watch"
            strSection(9) = "1077-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of art piece such as antiques, painting, sculpture"
            strSection(10) = "1078-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of collectibles such as coin, stamp"
            strSection(11) = "1079-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of yacht, rowing boat, canoe, helicopter"
            strSection(12) = "1080-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of pair of sunglasses"
            strSection(13) = "1081-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of bag such as handbag, purse"
            strSection(14) = "1082-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of pair of shoes"
            strSection(15) = "1083-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of sportswear and equipment such as golf kit, ski-wear"
            strSection(16) = "1084-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of home theatre system"
            strSection(17) = "1085-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of horse for horse racing in race clubs And horse for polo"
            strSection(18) = "1086-394(1)[7.D(a)] Remittance under the Liberalised Remittance Scheme of an amount Or aggregate of the amounts exceeding threshold limit for purposes of education Or medical treatment"
            strSection(19) = "1087-394(1)[7.D(b)] Remittance under the Liberalised Remittance Scheme of an amount Or aggregate of the amounts exceeding threshold limit for purposes other than education Or medical treatment"
            strSection(20) = "1088-394(1)[8.D(a)] Sale of overseas tour programme package including expenses for travel Or hotel stay Or boarding Or lodging Or any such similar Or related expenditure with amount Or aggregate of amounts up to threshold limit"
            strSection(21) = "1089-394(1)[8.D(b)] Sale of overseas tour programme package including expenses for travel Or hotel stay Or boarding Or lodging Or any such similar Or related expenditure with amount Or aggregate of amounts above threshold limit"
            strSection(22) = "1090-394(1)[9] Use of parking lot for the purpose of business, excluding mining And quarrying of mineral oil (including petroleum And natural gas)"
            strSection(23) = "1091-394(1)[9] Use of toll plaza for the purpose of business, excluding mining And quarrying of mineral oil (including petroleum And natural gas)"
            strSection(24) = "1092-394(1)[9] Use of mine or quarry for the purpose of business, excluding mining and quarrying of mineral oil (including petroleum and natural gas)"
        End If
        ' Same order as for column 6: the column is given the object first, and its Items are
        ' filled afterwards.
        Me.sprRegister_Sheet1.Columns(8).CellType = cmb
        cmb.Items = strSection
    End Sub

    ''' <summary>
    ''' Builds the Reason drop-down for column 13 from a fixed list per form type, in the same way
    ''' as PopulateSection.
    ''' </summary>
    Private Sub PopulateReason()
        On Error GoTo L1
        If cboFormType.Text = "" Then Exit Sub

        Dim strSearch As String = ""

        Dim cmb As New ComboBoxCellType
        cmb.Editable = True
        cmb.AutoCompleteSource = AutoCompleteSource.ListItems
        cmb.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cmb.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmb.ListWidth = 500

        Dim i As Integer = 0
        Dim intCount As Integer
        ' Same upper-bound convention as the sections. "140" with 12 gives 13 reasons in slots 0
        ' to 12, and "138" with 1 gives two.
        If cboFormType.Text = "140" Then
            intCount = 12
        ElseIf cboFormType.Text = "138" Then
            intCount = 1
        ElseIf cboFormType.Text = "144" Then
            intCount = 8
        ElseIf cboFormType.Text = "143" Then
            intCount = 6
        Else
            Exit Sub
        End If

        Dim strReason(intCount) As String

        ' Each reason starts with its letter and a hyphen. The full sentence is what SaveRegister
        ' writes to the Reason field.
        If cboFormType.Text = "140" Then
            strReason(0) = "A-if lower deduction or no deduction is on account of a certificate under section 395(1)."
            strReason(1) = "B-if no deduction is on account of declaration under section 393(6)."
            strReason(2) = "C-if deduction is on higher rate under section 397(2) on account of non-furnishing of PAN."
            strReason(3) = "D-if no deduction or lower deduction is on account of payment made to a person or class of person on account of notification issued under section 194A(5) of the Income-tax Act, 1961 or being issued under section 400(1) of the Act."
            strReason(4) = "E-if no deduction is on account of payment being made to a person referred to in Board Circular No. 3 of 2002 dated 28th June, 2002 or Board Circular No. 11 of 2002 dated 22nd November, 2002 or Board Circular No. 18/2017 dated 29th May, 2017."
            strReason(5) = "N-if no deduction is on account of payment made to a person referred to in section 393(4) [18] of the Act or on account of notification issued under fifth proviso to section 194N of the Income-tax Act, 1961."
            strReason(6) = "O-if no deduction as per the provisions of section 393(4)[5]."
            strReason(7) = "P-if no deduction is on account of payment of dividend made to a business trust referred to in section 393(4) [10(d)] or in view of any notification issued under section 393(4)[10(e)]."
            strReason(8) = "Q-if no deduction is on account of payment made to an entity referred to in section 393(4)[7(c)(v)]."
            strReason(9) = "S-if no deduction is in view of the tax being deductible or collectible under any provision of the Act w.r.t. transaction referred in section 393(1)[8(ii)] Note 1(a)."
            strReason(10) = "T-if no deduction is on account of deductee/payee being transporter. PAN of deductee/payee is mandatory {section 393(4) [8]}."
            strReason(11) = "Y-if no deduction is on account of payment below threshold limit as specified in the Act."
            strReason(12) = "Z-if no deduction or lower deduction is on account of payment in view of notification issued under section 400(1) of the Act."
        ElseIf cboFormType.Text = "138" Then
            strReason(0) = "A-In case of lower deduction on account of certificate under section 395(1)"
            strReason(1) = "C-In case of deduction of tax at higher rate due to non-availability of PAN"
        ElseIf cboFormType.Text = "144" Then
            strReason(0) = "A-In case of lower deduction or no deduction on account of a certificate under section 395(1) and 395(2)."
            strReason(1) = "C-Deduction is on higher rate under section 397(2) on account of non-furnishing of PAN."
            strReason(2) = "G-No deduction is made on interest paid by an Offshore Banking Unit as per the provisions of section 393(8)."
            strReason(3) = "H-No deduction is in view of section 393(4) [Table: Sl. No. 17] in respect of an income paid to a specified fund which is exempt as per Schedule VI [Table: Sl. Nos. 1 to 4]."
            strReason(4) = "I-No deduction is in view of section 393(4) [Table: Sl. No. 16] in respect of income of the nature of capital gains on transfer of securities referred to in section 210 paid or payable to a Foreign Institutional Investor."
            strReason(5) = "N-No deduction is on account of payment made to a person referred to in section 393(4) [Table: Sl. No. 18] of the Act or on account of notification issued under fifth proviso to section 194N of the Income-tax Act, 1961."
            strReason(6) = "O-No deduction as per the provisions of section 393(4) [Table: Sl. No. 13]."
            strReason(7) = "Y-No deduction is on account of payment below threshold limit as specified in the Income-tax Act, 2025."
            strReason(8) = "Z-No deduction or lower deduction is on account of payment in view of notification issued under section 400(1) of the Act."
        ElseIf cboFormType.Text = "143" Then
            strReason(0) = "A-if lower collection is on account of a certificate under section 395(3)."
            strReason(1) = "B-if non-collection is on account of furnishing of declaration under section 394(2)."
            strReason(2) = "C-if collection is at higher rate under section 397(2) on account of non-furnishing of PAN."
            strReason(3) = "F-if no collection is on account of section 394(5) or section 402(6) [Table: Sl. No. 4 & 5, Column D]."
            strReason(4) = "K-if no collection as per the provisions of section 394(4)."
            strReason(5) = "Y-if no collection is on account of receipt below threshold limit as specified in section 394(1) [Table: Sl. No. 7]."
            strReason(6) = "Z-if no collection or lower collection is in view of notification issued under section 400(1) of the Income-tax Act, 2025."
        End If
        ' Column 13 takes the Reason list, and the object's Items are set after assignment, as in
        ' the other two lists.
        sprRegister_Sheet1.Columns(13).CellType = cmb
        cmb.Items = strReason
L0:
        Exit Sub
L1:
        MsgBox("frmShortDeductionRegister - PopulateReason")
        Resume L0
    End Sub

    ''' <summary>
    ''' Runs every form-dependent refresh in order: deductee list, sections, reasons, then the
    ''' stored rows. It is skipped while blnFormLoad is set because Load makes the same calls itself
    ''' after choosing the first form type.
    ''' </summary>
    Private Sub cboFormType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboFormType.SelectedIndexChanged
        If blnFormLoad = True Then Exit Sub

        LoadDeducteeList()
        PopulateSection()
        PopulateReason()
        LoadRegister()
    End Sub

    ''' <summary>
    ''' Only the deductee names depend on the list source, so nothing else is reloaded. This handler
    ''' is not guarded by blnFormLoad, so Load's setting of cboNameFrom can build the first list.
    ''' </summary>
    Private Sub cboNameFrom_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboNameFrom.SelectedIndexChanged
        LoadDeducteeList()
    End Sub

    ''' <summary>
    ''' Replaces the grid contents with the stored rows for the current assessee, year and form
    ''' type, then pads the sheet with blank rows for new entries.
    ''' </summary>
    Private Sub LoadRegister()
        On Error GoTo L1

        ' Rows are kept per form type, so there is nothing to load until one is chosen.
        If cboFormType.SelectedIndex = -1 Or cboFormType.Text = "" Then Exit Sub

        DataGateway.CheckDatabaseConnection()
        GalreRen_TDS.CheckShortDeductionTable()

        Dim strSQL As String
        Dim dtYear As New DataTable
        Dim strTabName As String
        ' This field order sets the grid's column order, from 0 ID to 14 Remark. SaveRegister,
        ' ComboCloseUp and KeyDown address columns by position, so reordering these fields would
        ' break all of them.
        Dim strFieldName As String = "ID,DeclarationCertificate,LowerOrNoDeduction," & _
                        "DateOfDeclaration,ReferenceNo,CertNo," & _
                        "DeducteeName,PAN,Section,ForAmount,LowerRate," & _
                        "ValidFrom,ValidTo,Reason,Remark "
        strTabName = "TDS_ShortDeductionRegister"
        ' Rows are scoped by the numeric assessee number, the financial-year label and the form
        ' type, and they are ordered by ID.
        strSQL = "Select " & strFieldName & " From " & strTabName & " Where AssesseeNo=" & _
                    Val(lblAssesseeNo.Text) & " And FY ='" & lblFY.Text.Replace("'", "''") & "' And FormType='" & cboFormType.Text.Replace("'", "''") & "' Order By ID"
        dtYear = Connect.GetTable(strSQL)
        ' Clearing to zero first drops any cells left from the previous form type before the new
        ' row count and data source are applied.
        sprRegister_Sheet1.RowCount = 0
        sprRegister_Sheet1.RowCount = dtYear.Rows.Count
        sprRegister_Sheet1.DataSource = dtYear
        ' Adds blank rows for new entries. For example, 20 stored rows give 30 rows, while 4
        ' stored rows give 15, so a successful load shows at least 15 rows.
        If dtYear.Rows.Count >= 15 Then
            sprRegister_Sheet1.RowCount += 10
        Else
            sprRegister_Sheet1.RowCount = 15
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmShortDeductionRegister : LoadRegister " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Writes every filled grid row back to the register table, inserting new rows and updating
    ''' stored ones, then reloads the grid.
    ''' </summary>
    Private Sub SaveRegister()
        On Error GoTo L1
        DataGateway.CheckDatabaseConnection()

        GalreRen_TDS.CheckShortDeductionTable()

        Dim dtYear As New DataTable
        Dim drNew As DataRow
        Dim strSQL As String
        Dim strTabName As String
        strTabName = "TDS_ShortDeductionRegister"
        ' Loads every stored row for this assessee, year and form, so edited grid rows can be
        ' matched by ID. The same query is handed to UpdateDataSet for writing back.
        strSQL = "Select * From " & strTabName & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY='" & lblFY.Text.Replace("'", "''") & "' And FormType='" & cboFormType.Text.Replace("'", "''") & "'"
        dtYear = Connect.GetTable(strSQL)

        Dim i As Integer
        Dim lngID As Long
        ' NonEmptyRowCount bounds the loop, so the padding rows below the last filled row are not
        ' saved.
        For i = 0 To sprRegister_Sheet1.NonEmptyRowCount - 1
            ' Column 0 holds the stored ID. A blank cell gives Val 0, which marks a row typed in
            ' this session.
            lngID = Val(sprRegister_Sheet1.Cells(i, 0).Value)
            If lngID = 0 Then
                drNew = dtYear.NewRow
            Else
                ' A stored row is edited in place inside dtYear. If its ID is not among the
                ' fetched rows, indexing the empty result raises an error that L1 reports, and
                ' nothing is written.
                drNew = dtYear.Select("ID=" & lngID.ToString)(0)
            End If
            ' The key fields are written on every row, so new rows carry the current assessee,
            ' year and form.
            drNew("AssesseeNo") = Val(lblAssesseeNo.Text)
            drNew("FY") = lblFY.Text
            drNew("FormType") = cboFormType.Text
            drNew("DeclarationCertificate") = sprRegister_Sheet1.Cells(i, 1).Text
            drNew("LowerOrNoDeduction") = sprRegister_Sheet1.Cells(i, 2).Text
            drNew("DateOfDeclaration") = sprRegister_Sheet1.Cells(i, 3).Text
            drNew("ReferenceNo") = sprRegister_Sheet1.Cells(i, 4).Text
            drNew("CertNo") = sprRegister_Sheet1.Cells(i, 5).Text
            drNew("DeducteeName") = sprRegister_Sheet1.Cells(i, 6).Text
            drNew("PAN") = sprRegister_Sheet1.Cells(i, 7).Text
            drNew("Section") = sprRegister_Sheet1.Cells(i, 8).Text
            ' Amount and rate go through Val, so empty or non-numeric text is stored as 0. Other
            ' columns are stored as their displayed text, including the dd/MM/yyyy dates.
            drNew("ForAmount") = Val(sprRegister_Sheet1.Cells(i, 9).Value)
            drNew("LowerRate") = Val(sprRegister_Sheet1.Cells(i, 10).Value)
            drNew("ValidFrom") = sprRegister_Sheet1.Cells(i, 11).Text
            drNew("ValidTo") = sprRegister_Sheet1.Cells(i, 12).Text
            drNew("Reason") = sprRegister_Sheet1.Cells(i, 13).Text
            drNew("Remark") = sprRegister_Sheet1.Cells(i, 14).Text

            ' Only new rows are added here; existing ones were already changed inside dtYear.
            If lngID = 0 Then dtYear.Rows.Add(drNew)
        Next
        ' All additions and edits go back in one call. Rows removed from the grid are not deleted
        ' by this method; DeleteRowToolStripMenuItem_Click does that.
        Connect.UpdateDataSet(strSQL, dtYear)

        MsgBox("Data Saved Successfully")

        ' Reloading picks up the IDs of rows just inserted. Without it, their column 0 would stay
        ' blank and a second save would insert them again.
        LoadRegister()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmShortDeductionRegister : SaveRegister " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        SaveRegister()
    End Sub

    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click
        ' The printed heading combines the deductor name, financial year and form type shown on
        ' the form.
        GalreRen_TDS.PrintSpreadSheet(sprRegister, "Short Deduction / Lower Deduction Register : Deductor Name : " & _
                lblDeductorName.Text & ", FY " & lblFY.Text & " Form :" & cboFormType.Text, "GalreRen e-TDS")
    End Sub

    Private Sub btnExportToExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnExportToExcel.Click
        GalreRen_TDS.ExportSpreadsheetToExcel(sprRegister)
    End Sub

    ''' <summary>
    ''' Sets the form's look and the grid's key binding and date columns, then chooses the initial
    ''' combo values and loads the drop-downs and register in the order those steps depend on.
    ''' </summary>
    Private Sub frmShortDeductionRegister_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        On Error GoTo L1
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor

        GalreRen_TDS.CheckShortDeductionTable()

        Dim input As New FarPoint.Win.Spread.InputMap
        ' Binds F2 to start editing while the grid has focus.
        input = sprRegister.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        input.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        ' Set before the combo boxes change, so their SelectedIndexChanged handler does not reload
        ' during setup.
        blnFormLoad = True

        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        ' The grid width follows the MDI parent's width at load time, less 50.
        sprRegister.Width = MDIParent1.Width - 50

        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' One date cell type is shared by columns 3, 11 and 12. Its editor returns text in
        ' dd/MM/yyyy, and that text is what SaveRegister writes.
        Dim cell_d As New FarPoint.Win.Spread.CellType.DateTimeCellType
        cell_d.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        cell_d.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cell_d.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        cell_d.DateDefault = System.DateTime.Now
        cell_d.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        cell_d.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.Text
        cell_d.TimeDefault = Date.Today
        cell_d.UserDefinedFormat = "dd/MM/yyyy"
        sprRegister_Sheet1.Columns(11).CellType = cell_d
        sprRegister_Sheet1.Columns(12).CellType = cell_d
        sprRegister_Sheet1.Columns(3).CellType = cell_d

        ' The financial year comes from the index form's selection. LoadRegister and SaveRegister
        ' both filter on this label.
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' The form type has to be chosen before cboNameFrom, because LoadDeducteeList exits while
        ' the form type is empty.
        cboFormType.SelectedIndex = 0
        cboNameFrom.SelectedIndex = 1 ' Deductee Master

        ' Cleared before the explicit loads. LoadDeducteeList is not called here; it runs from
        ' cboNameFrom's change handler.
        blnFormLoad = False
        PopulateReason()
        PopulateSection()

        LoadRegister()
        Me.Text = Me.Text + "- " + strAssesseeName

L0:
        ' Also reached after an error, so a failed load does not leave form-type changes
        ' suppressed.
        blnFormLoad = False
        Exit Sub
L1:
        MsgBox("Error at frmShortDeductionRegister : frmShortDeductionRegister_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Adds one row each time the Spread reports a forward advance past the grid's edge, so entry
    ''' can continue below the padding rows.
    ''' </summary>
    Private Sub sprRegister_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprRegister.Advance
        If e.AdvanceNext = True Then
            sprRegister_Sheet1.RowCount += 1
        End If
    End Sub

    ''' <summary>
    ''' After a drop-down closes, fills the PAN for a picked deductee name and moves the cursor on
    ''' from drop-down columns.
    ''' </summary>
    Private Sub sprRegister_ComboCloseUp(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprRegister.ComboCloseUp
        On Error GoTo L3
        If e.Column = 6 Then
            If cboNameFrom.Text <> "" Then
                If dtPAN.Rows.Count > 0 Then
                    ' Looks the picked name up in dtPAN, doubling quotes as in SQL. When several
                    ' rows share the name, the first one's PAN is used, and an unmatched or typed
                    ' name clears the PAN cell.
                    If dtPAN.Select("DName='" & sprRegister_Sheet1.Cells(e.Row, 6).Text.Replace("'", "''") & "'").Length > 0 Then
                        sprRegister_Sheet1.Cells(e.Row, 7).Text = dtPAN.Select("DName='" & sprRegister_Sheet1.Cells(e.Row, 6).Text.Replace("'", "''") & "'")(0)("PAN")
                    Else
                        sprRegister_Sheet1.Cells(e.Row, 7).Text = ""
                    End If
                End If
            End If
        End If

        ' From here on, errors are ignored, so a failed focus move does not show the message
        ' below.
        On Error Resume Next
        ' Moves the cursor one column right after a choice in column 1, 2, 6, 8 or 13. KeyDown's
        ' Enter list leaves these columns out.
        Select Case e.Column
            Case 1, 2, 6
                sprRegister_Sheet1.SetActiveCell(e.Row, e.Column + 1)
            Case 8
                sprRegister_Sheet1.SetActiveCell(e.Row, e.Column + 1)
            Case 13
                sprRegister_Sheet1.SetActiveCell(e.Row, e.Column + 1)
        End Select
L2:
        Exit Sub
L3:
        MsgBox("Error at frmShortDeductionRegister : sprRegister_ComboCloseUp " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L2
    End Sub

    ''' <summary>
    ''' Handles clearing a cell with Delete or Escape and moving on with Enter for the columns not
    ''' moved by ComboCloseUp.
    ''' </summary>
    Private Sub sprRegister_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles sprRegister.KeyDown
        Dim iRow As Integer = sprRegister_Sheet1.ActiveRowIndex
        Dim iCol As Integer = sprRegister_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            ' Clears the text only when the active cell is both selected and unlocked, so locked
            ' cells keep their content.
            If sprRegister_Sheet1.IsSelected(iRow, iCol) = True And sprRegister_Sheet1.Cells(iRow, iCol).Locked = False Then
                sprRegister_Sheet1.Cells(iRow, iCol).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter steps right through the listed columns. From column 14, the last, it goes to
            ' column 1 of the next row, passing over the ID in column 0.
            Select Case sprRegister_Sheet1.ActiveColumnIndex
                Case 0, 3, 4, 5, 7, 9, 10, 11, 12
                    sprRegister_Sheet1.SetActiveCell(sprRegister_Sheet1.ActiveRowIndex, sprRegister_Sheet1.ActiveColumnIndex + 1)
                Case 14
                    sprRegister_Sheet1.SetActiveCell(sprRegister_Sheet1.ActiveRowIndex + 1, 1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Removes the active row after confirmation, deleting its database record too when the row has
    ''' a stored ID.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteRowToolStripMenuItem.Click
        On Error GoTo L1
        Dim lngID As Long
        ' The ID is read from whichever row is active before the question is asked.
        lngID = Val(sprRegister_Sheet1.Cells(sprRegister_Sheet1.ActiveRowIndex, 0).Value)

        If MsgBox("Do you want to Delete the Row?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' A stored row is deleted from the database at once, without waiting for Save. A row
            ' with no ID is only removed from the grid.
            If lngID > 0 Then
                Dim strTabName As String = ""
                Dim strSQL As String
                strTabName = "TDS_ShortDeductionRegister"

                DataGateway.CheckDatabaseConnection()

                strSQL = "Delete from " & strTabName & " Where ID =" & lngID.ToString
                Call Connect.RunSql(strSQL)
                sprRegister_Sheet1.RemoveRows(sprRegister_Sheet1.ActiveRowIndex, 1)
            Else
                sprRegister_Sheet1.RemoveRows(sprRegister_Sheet1.ActiveRowIndex, 1)
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("frmShortDeductionRegister - DeleteRowToolStripMenuItem_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    Private Sub sprRegister_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprRegister.CellClick
    End Sub
End Class
