' Copies assessee records from an older pair of Access databases (Assessee.mdb and TPForms.mdb in
' a chosen folder) into the current TDS tables reached through Connect. On load the folder is read
' from the registry, and choosing a filter lists the source assessees not yet imported in the
' grid. The user ticks rows and starts the import. New assessee rows are saved and reloaded first,
' so their new AssesseeNo values can key the authority, bank, return and deductee rows that
' follow. The two public connections are opened and closed inside each handler that uses them.
Imports Microsoft.Win32
Imports System.Data
Imports System.Data.OleDb
Public Class frmImportMissingAssessee

    ''' <summary>
    ''' Shared by the filter and import handlers, and reassigned a connection string each time.
    ''' cnAssessee points at Assessee.mdb, which holds the assessee and bank tables. cnTPForms
    ''' points at TPForms.mdb, which holds the authority, return and deductee tables.
    ''' </summary>
    Public cnAssessee As New OleDbConnection
    Public cnTPForms As New OleDbConnection

    Private Sub frmImportMissingAssessee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Takes its look from the index form's btnImage. Its BackgroundImage is the normal button
        ' face and its Image is the hover face, which the MouseHover and MouseLeave handlers below
        ' swap between.
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnImportData.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackColor = frmAssesseeIndex.BackColor

        ' From here any error, such as a missing registry key or a non-string value, is skipped,
        ' so the form still opens with whatever path could be read, possibly blank.
        On Error Resume Next

        Dim blnServer As Boolean
        Dim blnClient As Boolean

        ' GetValue returns the "" default when the value is missing and Nothing when the key is
        ' missing. Either compares unequal to "Server" and "Client", so both flags stay False.
        If Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\TaxPro Forms", "Forms Installation", "") = "Server" Then
            blnServer = True
        ElseIf Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\TaxPro Forms", "Forms Installation", "") = "Client" Then
            blnClient = True
        End If

        ' Only a Client installation reads TPDBPathServer. Server and unknown installations both
        ' fall through to TPDBPath, so the last two branches give the same result.
        If blnClient = True Then
            txtDBPath.Text = Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\Shared", "TPDBPathServer", "")
        ElseIf blnServer = True Then
            txtDBPath.Text = Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\Shared", "TPDBPath", "")
        Else
            txtDBPath.Text = Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\Shared", "TPDBPath", "")
        End If

    End Sub

    ''' <summary>
    ''' Fills the grid with source assessees whose numbers are not yet recorded as OldAssesseeNo in
    ''' the target table. It needs a folder in txtDBPath. The connection is opened before the Try,
    ''' so only the work after a successful Open is covered by the Finally that closes it.
    ''' </summary>
    Private Sub cboFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFilter.SelectedIndexChanged
        Dim lngRow, lngCnt As Integer
        Dim strSQL, strOldAssesseeNo, strConn As String
        If txtDBPath.Text = "" Then
            MsgBox("Please provide the database path for Importing the data")
            Exit Sub
        End If
        ' The source database is expected at <folder>\Assessee.mdb and is opened with the Jet 4.0
        ' OLE DB provider.
        strConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtDBPath.Text & "\Assessee.mdb;Jet OLEDB:Database Password=<ASSESSEE_DB_PASSWORD>;"
        cnAssessee.ConnectionString = strConn
        cnAssessee.Open()
        Try
        Dim tblOldAssesseeNo As New DataTable
        Dim drOldAssesseeNo As DataRow

        ' Distinct keeps the exclusion list short when several target rows share one old number.
        strSQL = "Select Distinct OldAssesseeNo From TDS_AssesseeInfo"

        strOldAssesseeNo = ""
        DataGateway.CheckDatabaseConnection()
        tblOldAssesseeNo = Connect.GetTable(strSQL)


        ' Builds a comma-separated list for the IN clause below. A null OldAssesseeNo is written
        ' as 0. For example, target rows holding 5, null and 9 give "5, 0, 9".
        For lngRow = 0 To tblOldAssesseeNo.Rows.Count - 1
            drOldAssesseeNo = tblOldAssesseeNo.Rows(lngRow)
            If strOldAssesseeNo = "" Then
                strOldAssesseeNo = IIf(IsDBNull(drOldAssesseeNo("OldAssesseeNo")), 0, drOldAssesseeNo("OldAssesseeNo"))
            Else
                strOldAssesseeNo &= ", " & IIf(IsDBNull(drOldAssesseeNo("OldAssesseeNo")), 0, drOldAssesseeNo("OldAssesseeNo"))
            End If
        Next

        Dim adpOldAssessee As New OleDbDataAdapter
        Dim dstOldAssessee As New DataSet
        Dim tblAssessee As New DataTable
        Dim drAssessee As DataRow
        ' Only the no-selection or first-item case builds the AssesseeInfo query. An empty list
        ' falls back to every assessee, because "Not IN()" would not be valid SQL.
        If cboFilter.SelectedIndex = -1 Or cboFilter.SelectedIndex = 0 Then
            If strOldAssesseeNo <> "" Then
                strSQL = "Select AssesseeNo,Assessee_Name From AssesseeInfo Where AssesseeNo Not IN(" & strOldAssesseeNo & ") Order By Assessee_Name"
            Else
                strSQL = "Select AssesseeNo,Assessee_Name  From AssesseeInfo Order By Assessee_Name"
            End If

        End If

        adpOldAssessee = New OleDbDataAdapter(strSQL, cnAssessee)
        adpOldAssessee.Fill(dstOldAssessee, "AssesseeOld")
        tblAssessee = dstOldAssessee.Tables("AssesseeOld")

        For lngCnt = 0 To tblAssessee.Rows.Count - 1
            ' The sheet grows one row at a time while the data row index reaches the last sheet
            ' row, so one spare row stays past the data. Example: with RowCount 1, index 0 grows
            ' it to 2. Column 0 holds the number, column 2 holds the name, and column 1 is left
            ' for the selection tick read by the import and chkAll.
            If lngCnt >= sprAssessee_Sheet1.RowCount - 1 Then sprAssessee_Sheet1.RowCount += 1
            drAssessee = tblAssessee.Rows(lngCnt)
            sprAssessee_Sheet1.Cells(lngCnt, 0).Value = IIf(IsDBNull(drAssessee("AssesseeNo")), 0, drAssessee("AssesseeNo"))
            sprAssessee_Sheet1.Cells(lngCnt, 2).Text = IIf(IsDBNull(drAssessee("Assessee_Name")), "", drAssessee("Assessee_Name"))
        Next
        Finally
            cnAssessee.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Runs the whole import. It collects the ticked numbers, copies the matching AssesseeInfo rows
    ''' into the target table unless they are already there, and saves them. It then reloads the
    ''' target rows and, for each one carrying an old number, adds authority, bank, return and
    ''' deductee rows under its new AssesseeNo. All errors jump to L5, which reports the error and
    ''' then closes both connections at L4.
    ''' </summary>
    Private Sub btnImportData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportData.Click
        On Error GoTo L5
        If txtDBPath.Text = "" Then
            MsgBox("Please provide the database path for Importing the data")
            Exit Sub
        End If
        Dim lngCnt, lngCh As Integer
        Dim strAssesseeNo, lstrConn, lstrSQL As String
        Dim tblAuthorize, tblDeductee, tblBank, tblReturn As DataTable
        Dim tblAssesseeOld As DataTable
        Dim adpOld As OleDbDataAdapter
        Dim dstOld As DataSet
        Dim drAssessee, drAuthorize, drDeductee, drBank, drReturn, drBankOld As DataRow
        Dim olecmdold As OleDbCommand
        Dim lrOld As OleDbDataReader
        Dim lngAssesseeNo As Long
        Dim lngOldAssesseeNo As Long

        strAssesseeNo = ""
        ' Scans only the non-empty rows. A ticked row is one whose column 1 equals True. Val turns
        ' column 0 into a number, so ticks on 12 and 40 give "12, 40", which is ready for the IN
        ' clause.
        For lngCnt = 0 To sprAssessee_Sheet1.NonEmptyRowCount - 1
            If sprAssessee_Sheet1.Cells(lngCnt, 1).Value = True Then
                If strAssesseeNo = "" Then
                    strAssesseeNo = Val(sprAssessee_Sheet1.Cells(lngCnt, 0).Value)
                Else
                    strAssesseeNo = strAssesseeNo & ", " & Val(sprAssessee_Sheet1.Cells(lngCnt, 0).Value)
                End If
            End If
        Next
        If strAssesseeNo = "" Then
            MsgBox("Assessee Not selected for Import")
            Exit Sub
        End If
        ' Both source files must sit in the same folder. Each connection stays open until L4, so
        ' the readers and adapters below can reuse them.
        lstrConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtDBPath.Text & "\Assessee.mdb;Jet OLEDB:Database Password=<ASSESSEE_DB_PASSWORD>;"
        cnAssessee.ConnectionString = lstrConn
        cnAssessee.Open()

        lstrConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtDBPath.Text & "\TPForms.mdb;Jet OLEDB:Database Password=<TPFORMS_DB_PASSWORD>;"
        cnTPForms.ConnectionString = lstrConn
        cnTPForms.Open()

        ' Each target table is loaded in full so that duplicates can be checked in memory with
        ' DataTable.Select. The new rows are appended to these same tables and saved together
        ' after the loop.
        Dim tblAssesseeNew As New DataTable
        DataGateway.CheckDatabaseConnection()
        lstrSQL = "Select * From TDS_AssesseeInfo"
        tblAssesseeNew = Connect.GetTable(lstrSQL)


        tblAuthorize = New DataTable
        lstrSQL = "Select * From TDS_TDSAuthority"
        tblAuthorize = Connect.GetTable(lstrSQL)

        tblDeductee = New DataTable
        lstrSQL = "Select * From TDS_DeducteeDetails"
        tblDeductee = Connect.GetTable(lstrSQL)

        tblBank = New DataTable
        lstrSQL = "Select * From TDS_Bank"
        tblBank = Connect.GetTable(lstrSQL)

        tblReturn = New DataTable
        lstrSQL = "Select * From TDS_ReturnDetails"
        tblReturn = Connect.GetTable(lstrSQL)

        adpOld = New OleDbDataAdapter
        dstOld = New DataSet
        tblAssesseeOld = New DataTable

        ' Reads only the ticked source assessees, with every column, so the optional columns can
        ' be detected below.
        lstrSQL = "Select * From AssesseeInfo Where AssesseeNo IN (" & strAssesseeNo & ")"
        adpOld = New OleDbDataAdapter(lstrSQL, cnAssessee)
        adpOld.Fill(dstOld, "AssesseeOld")
        tblAssesseeOld = dstOld.Tables("AssesseeOld")

        For lngCnt = 0 To tblAssesseeOld.Rows.Count - 1
            ' A source row is skipped when a target row already records its number as
            ' OldAssesseeNo, or when a target row has the same PAN and TAN. Both lookups run every
            ' time, because VB's And does not short-circuit.
            If tblAssesseeNew.Select("OldAssesseeNo=" & tblAssesseeOld.Rows(lngCnt)("AssesseeNo").ToString()).Length = 0 And tblAssesseeNew.Select("PAN='" & tblAssesseeOld.Rows(lngCnt)("PAN").ToString() & "' And TAN ='" & tblAssesseeOld.Rows(lngCnt)("TAN").ToString() & "'").Length = 0 Then
                drAssessee = tblAssesseeNew.NewRow

                ' Every text column is copied the same way: a null becomes "", and the value is
                ' trimmed.
                drAssessee("Name_Prefix") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Name_Prefix")), "", tblAssesseeOld.Rows(lngCnt)("Name_Prefix")).ToString.Trim
                drAssessee("Assessee_Name") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Assessee_Name")), "", tblAssesseeOld.Rows(lngCnt)("Assessee_Name")).ToString.Trim
                drAssessee("Assessee_Group") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Assessee_Group")), "", tblAssesseeOld.Rows(lngCnt)("Assessee_Group")).ToString.Trim

                ' Father_Name is kept only when the raw Status text is exactly "0", the code
                ' mapped to Individual below. A null Status therefore gives an empty Father_Name.
                If IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Status")), "", tblAssesseeOld.Rows(lngCnt)("Status")).ToString.Trim = "0" Then
                    drAssessee("Father_Name") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Father_Name")), "", tblAssesseeOld.Rows(lngCnt)("Father_Name")).ToString.Trim
                Else
                    drAssessee("Father_Name") = ""
                End If

                drAssessee("PAN") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("PAN")), "", tblAssesseeOld.Rows(lngCnt)("PAN")).ToString.Trim
                drAssessee("TAN") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("TAN")), "", tblAssesseeOld.Rows(lngCnt)("TAN")).ToString.Trim
                drAssessee("Office_Name") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Office_Name")), "", tblAssesseeOld.Rows(lngCnt)("Office_Name")).ToString.Trim
                drAssessee("Address1") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Address1")), "", tblAssesseeOld.Rows(lngCnt)("Address1")).ToString.Trim
                drAssessee("Address2") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Address2")), "", tblAssesseeOld.Rows(lngCnt)("Address2")).ToString.Trim
                drAssessee("City") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("City")), "", tblAssesseeOld.Rows(lngCnt)("City")).ToString.Trim
                drAssessee("District") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("District")), "", tblAssesseeOld.Rows(lngCnt)("District")).ToString.Trim

                ' The old state name UTTARANCHAL is replaced with UTTARAKHAND. The match is exact
                ' and untrimmed, and any other state value is copied without trimming.
                If IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("State")), "", tblAssesseeOld.Rows(lngCnt)("State")).ToString = "UTTARANCHAL" Then
                    drAssessee("State") = "UTTARAKHAND"
                Else
                    drAssessee("State") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("State")), "", tblAssesseeOld.Rows(lngCnt)("State")).ToString
                End If

                drAssessee("PIN") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("PIN")), "", tblAssesseeOld.Rows(lngCnt)("PIN")).ToString.Trim
                drAssessee("Phone") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Phone")), "", tblAssesseeOld.Rows(lngCnt)("Phone")).ToString.Trim
                drAssessee("eMail") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("eMail")), "", tblAssesseeOld.Rows(lngCnt)("eMail")).ToString.Trim

                ' Val("") is 0, so a null or blank Status becomes "Individual". Codes from 0 to 14
                ' map to names, and any other number becomes "".
                Select Case Val(IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Status")), "", tblAssesseeOld.Rows(lngCnt)("Status")).ToString.Trim)
                    Case 0
                        drAssessee("Status") = "Individual"

                    Case 1
                        drAssessee("Status") = "HUF"
                    Case 2
                        drAssessee("Status") = "Firm"
                    Case 3
                        drAssessee("Status") = "Professional Firm"
                    Case 4
                        drAssessee("Status") = "Unregistered Firm"
                    Case 5
                        drAssessee("Status") = "AOP"
                    Case 6
                        drAssessee("Status") = "AOP (Trusts)"
                    Case 7
                        drAssessee("Status") = "BOI"
                    Case 8
                        drAssessee("Status") = "Artificial Juridical Person"
                    Case 9
                        drAssessee("Status") = "Co-operative Society"
                    Case 10
                        drAssessee("Status") = "Public Company"
                    Case 11
                        drAssessee("Status") = "Private Company"
                    Case 12
                        drAssessee("Status") = "Local Authority"
                    Case 13
                        drAssessee("Status") = "Foreign Company"
                    Case 14
                        drAssessee("Status") = "Limited Liability Firm"
                    Case Else
                        drAssessee("Status") = ""

                End Select

                ' As with Status, a null Residential_Status gives Val 0 and is stored as
                ' "Resident". A null Sex below is likewise stored as "Male".
                Select Case Val(IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Residential_Status")), "", tblAssesseeOld.Rows(lngCnt)("Residential_Status")).ToString.Trim)
                    Case 0
                        drAssessee("Residential_Status") = "Resident"
                    Case 1
                        drAssessee("Residential_Status") = "Non-Resident"
                    Case 2
                        drAssessee("Residential_Status") = "R-NOR"
                    Case Else
                        drAssessee("Residential_Status") = ""

                End Select
                ' A parseable date is rewritten as dd/MM/yyyy text. Parsing follows the current
                ' culture. Anything else, including null, is stored as the empty mask
                ' "__/__/____".
                If IsDate(IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Date_of_Birth")), "", tblAssesseeOld.Rows(lngCnt)("Date_of_Birth")).ToString) Then
                    drAssessee("Date_of_Birth") = CDate(IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Date_of_Birth")), "", tblAssesseeOld.Rows(lngCnt)("Date_of_Birth")).ToString).ToString("dd/MM/yyyy")
                Else
                    drAssessee("Date_of_Birth") = "__/__/____"
                End If
                drAssessee("Ward") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Ward")), "", tblAssesseeOld.Rows(lngCnt)("Ward")).ToString.Trim

                Select Case Val(IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Sex")), "", tblAssesseeOld.Rows(lngCnt)("Sex")).ToString.Trim)
                    Case 0
                        drAssessee("Sex") = "Male"
                    Case 1
                        drAssessee("Sex") = "Female"
                    Case Else
                        drAssessee("Sex") = ""
                End Select
                drAssessee("File_No") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("File_No")), "", tblAssesseeOld.Rows(lngCnt)("File_No")).ToString.Trim
                drAssessee("Call_Flag") = 0

                ' The remark is passed through the form's rich-text box, so the stored value is
                ' whatever the control's Text returns for it.
                rtfRemark.Text = ""
                rtfRemark.Text = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Remarks")), "", tblAssesseeOld.Rows(lngCnt)("Remarks"))

                drAssessee("Remarks") = rtfRemark.Text

                drAssessee("FirstName") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("FirstName")), "", tblAssesseeOld.Rows(lngCnt)("FirstName")).ToString.Trim
                drAssessee("MiddleName") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("MiddleName")), "", tblAssesseeOld.Rows(lngCnt)("MiddleName")).ToString.Trim
                drAssessee("LastName") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("LastName")), "", tblAssesseeOld.Rows(lngCnt)("LastName")).ToString.Trim
                drAssessee("Address3") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Address3")), "", tblAssesseeOld.Rows(lngCnt)("Address3")).ToString.Trim
                drAssessee("Address4") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Address4")), "", tblAssesseeOld.Rows(lngCnt)("Address4")).ToString.Trim
                drAssessee("Fax") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("Fax")), "", tblAssesseeOld.Rows(lngCnt)("Fax")).ToString.Trim
                drAssessee("MobileNo") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("MobileNo")), "", tblAssesseeOld.Rows(lngCnt)("MobileNo")).ToString.Trim
                drAssessee("STDCode") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("STDCode")), "", tblAssesseeOld.Rows(lngCnt)("STDCode")).ToString.Trim
                ' Columns with no source field are set to fixed defaults. Several of these, such
                ' as the NSDL and TRACES logins, DeductorType and TANRegNo, are filled later from
                ' the authority record when one is imported.
                drAssessee("PwdProtectedFlag") = 0
                drAssessee("AltSTD") = ""
                drAssessee("AltPhone") = ""
                drAssessee("MobileNo2") = ""
                drAssessee("Email2") = ""
                drAssessee("BranchName") = ""
                drAssessee("DeductorType") = ""
                drAssessee("SubGroup") = ""
                drAssessee("Category") = ""
                drAssessee("AsdhaarNo") = ""
                drAssessee("TANRegNo") = ""
                ' The efiling password and TRACES taxpayer columns are copied only when the source
                ' table has them, so source databases without those columns still import.
                If tblAssesseeOld.Columns.Contains("EfilingPassword") = True Then
                    drAssessee("ITEfilingPassword") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("EfilingPassword")), "", tblAssesseeOld.Rows(lngCnt)("EfilingPassword")).ToString.Trim
                End If
                drAssessee("NSDLLogin") = ""
                drAssessee("NSDLPassword") = ""
                drAssessee("TRACESLogin") = ""
                drAssessee("TRACESPassword") = ""
                drAssessee("TDSLogin") = ""
                drAssessee("TDSPassword") = ""
                ' The link back to the source row. The duplicate check above and the child-table
                ' pass below both depend on it.
                drAssessee("OldAssesseeNo") = Val(IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("AssesseeNo")), "", tblAssesseeOld.Rows(lngCnt)("AssesseeNo")).ToString.Trim)
                If tblAssesseeOld.Columns.Contains("TRACESTaxPayerID") = True Then
                    drAssessee("TaxPayerID") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("TRACESTaxPayerID")), "", tblAssesseeOld.Rows(lngCnt)("TRACESTaxPayerID")).ToString.Trim
                End If
                If tblAssesseeOld.Columns.Contains("TRACESTaxPayerPassword") = True Then
                    drAssessee("TaxPayerPassword") = IIf(IsDBNull(tblAssesseeOld.Rows(lngCnt)("TRACESTaxPayerPassword")), "", tblAssesseeOld.Rows(lngCnt)("TRACESTaxPayerPassword")).ToString.Trim
                End If

                tblAssesseeNew.Rows.Add(drAssessee)

            End If
        Next

        On Error GoTo L5

        ' The new assessee rows were built without an AssesseeNo, so the table is saved here and
        ' reloaded below to read the numbers the target now holds.
        Connect.UpdateDataSet(lstrSQL, tblAssesseeNew)

        lstrSQL = "Select * From TDS_AssesseeInfo"

        tblAssesseeNew = New DataTable
        tblAssesseeNew = Connect.GetTable(lstrSQL)

        olecmdold = New OleDbCommand
        ' Walks every target assessee, not only those just added. A row takes part when its
        ' OldAssesseeNo is above 0, and each child table is filled only when it has no rows yet
        ' for the new AssesseeNo.
        For lngCnt = 0 To tblAssesseeNew.Rows.Count - 1

            drAssessee = tblAssesseeNew.Rows(lngCnt)
            lngAssesseeNo = drAssessee("AssesseeNo")
            lngOldAssesseeNo = Val(IIf(IsDBNull(drAssessee("OldAssesseeNo")), 0, drAssessee("OldAssesseeNo")))

            If lngOldAssesseeNo > 0 Then

                lstrSQL = "Select * From TDSAuthority Where AssesseeNo=" & lngOldAssesseeNo.ToString

                olecmdold = New OleDbCommand(lstrSQL, cnTPForms)
                ' Only the first TDSAuthority row for the old number is used.
                lrOld = olecmdold.ExecuteReader()
                If lrOld.Read Then

                    ' When an authority row already exists for this assessee, none of its fields
                    ' are copied, and that includes the logins written onto drAssessee below.
                    If tblAuthorize.Select("AssesseeNo=" & lngAssesseeNo.ToString).Length = 0 Then
                        drAuthorize = tblAuthorize.NewRow

                        drAuthorize("AssesseeNo") = lngAssesseeNo
                        drAuthorize("PRName") = IIf(IsDBNull(lrOld.Item("PRName")), "", lrOld.Item("PRName")).ToString
                        drAuthorize("PRDesignation") = IIf(IsDBNull(lrOld.Item("PRDesignation")), "", lrOld.Item("PRDesignation")).ToString
                        drAuthorize("PRFlat") = IIf(IsDBNull(lrOld.Item("PRFlat")), "", lrOld.Item("PRFlat")).ToString
                        drAuthorize("PRPremises") = IIf(IsDBNull(lrOld.Item("PRPremises")), "", lrOld.Item("PRPremises")).ToString
                        drAuthorize("PRRoad") = IIf(IsDBNull(lrOld.Item("PRRoad")), "", lrOld.Item("PRRoad")).ToString
                        drAuthorize("PRArea") = IIf(IsDBNull(lrOld.Item("PRArea")), "", lrOld.Item("PRArea")).ToString
                        drAuthorize("PRCity") = IIf(IsDBNull(lrOld.Item("PRCity")), "", lrOld.Item("PRCity")).ToString

                        If IIf(IsDBNull(lrOld.Item("PRState")), "", lrOld.Item("PRState")) = "UTTARANCHAL" Then
                            drAuthorize("PRState") = "UTTARAKHAND"
                        Else
                            drAuthorize("PRState") = IIf(IsDBNull(lrOld.Item("PRState")), "", lrOld.Item("PRState"))
                        End If

                        drAuthorize("PRSTD") = IIf(IsDBNull(lrOld.Item("PRSTD")), "", lrOld.Item("PRSTD")).ToString

                        drAuthorize("PRPhone") = IIf(IsDBNull(lrOld.Item("PRPhone")), "", lrOld.Item("PRPhone")).ToString

                        drAuthorize("PRPin") = IIf(IsDBNull(lrOld.Item("PRPin")), "", lrOld.Item("PRPin")).ToString

                        drAuthorize("PREmailID") = IIf(IsDBNull(lrOld.Item("PREmailID")), "", lrOld.Item("PREmailID")).ToString
                        ' DeductorType is written onto the reloaded assessee row, not the
                        ' authority row. That row is saved again after the loop.
                        drAssessee("DeductorType") = DecodeDeductorType(IIf(IsDBNull(lrOld.Item("DeductorType2")), "", lrOld.Item("DeductorType2")).ToString)
                        drAuthorize("Remark") = IIf(IsDBNull(lrOld.Item("Remark")), "", lrOld.Item("Remark")).ToString
                        drAuthorize("PRFatherName") = IIf(IsDBNull(lrOld.Item("PRFatherName")), "", lrOld.Item("PRFatherName")).ToString
                        drAuthorize("PAOCode") = IIf(IsDBNull(lrOld.Item("PAOCode")), "", lrOld.Item("PAOCode")).ToString
                        drAuthorize("DDOCode") = IIf(IsDBNull(lrOld.Item("DDOCode")), "", lrOld.Item("DDOCode")).ToString

                        ' The combo is reset to -1 so that a blank MinistryCode leaves its Text
                        ' empty. A code of 99 selects entry 57 directly. Any other code selects
                        ' the position DecodeMinistryName returns, less one. The stored
                        ' MinistryCode is the combo's displayed text, not the raw code.
                        cboMinistryName.SelectedIndex = -1
                        If IIf(IsDBNull(lrOld.Item("MinistryCode")), "", lrOld.Item("MinistryCode")).ToString <> "" Then
                            If Val(IIf(IsDBNull(lrOld.Item("MinistryCode")), "", lrOld.Item("MinistryCode"))) = 99 Then
                                cboMinistryName.SelectedIndex = 57
                            Else
                                cboMinistryName.SelectedIndex = DecodeMinistryName(IIf(IsDBNull(lrOld.Item("MinistryCode")), "", lrOld.Item("MinistryCode")).ToString) - 1
                            End If
                        End If
                        drAuthorize("MinistryCode") = cboMinistryName.Text

                        drAuthorize("PAORegistrationNumber") = IIf(IsDBNull(lrOld.Item("PAORegistrationNumber")), "", lrOld.Item("PAORegistrationNumber")).ToString
                        drAuthorize("DDORegistrationNumber") = IIf(IsDBNull(lrOld.Item("DDORegistrationNumber")), "", lrOld.Item("DDORegistrationNumber")).ToString
                        drAuthorize("MinistryOtherName") = IIf(IsDBNull(lrOld.Item("MinistryOtherName")), "", lrOld.Item("MinistryOtherName")).ToString
                        If IIf(IsDBNull(lrOld.Item("StateName")), "", lrOld.Item("StateName")).ToString = "UTTARANCHAL" Then
                            drAuthorize("StateName") = "UTTARAKHAND"
                        Else
                            drAuthorize("StateName") = IIf(IsDBNull(lrOld.Item("StateName")), "", lrOld.Item("StateName")).ToString
                        End If

                        drAuthorize("CITAddress") = IIf(IsDBNull(lrOld.Item("CITAddress")), "", lrOld.Item("CITAddress")).ToString
                        drAuthorize("CITPin") = IIf(IsDBNull(lrOld.Item("CITPin")), "", lrOld.Item("CITPin")).ToString
                        drAuthorize("CitCity") = IIf(IsDBNull(lrOld.Item("CitCity")), "", lrOld.Item("CitCity")).ToString
                        drAuthorize("PRMobileNo") = IIf(IsDBNull(lrOld.Item("PRMobileNo")), "", lrOld.Item("PRMobileNo")).ToString
                        drAuthorize("MinistryType") = IIf(IsDBNull(lrOld.Item("MinistryType")), "", lrOld.Item("MinistryType")).ToString
                        drAuthorize("AccountOfficerIDNo") = IIf(IsDBNull(lrOld.Item("AccountOfficerIDNo")), "", lrOld.Item("AccountOfficerIDNo")).ToString
                        drAuthorize("PRPAN") = IIf(IsDBNull(lrOld.Item("PRPAN")), "", lrOld.Item("PRPAN")).ToString
                        ' Handled the same way as Date_of_Birth: a parseable value becomes
                        ' dd/MM/yyyy and anything else becomes "__/__/____".
                        If IsDate(IIf(IsDBNull(lrOld.Item("PRDOB")), "", lrOld.Item("PRDOB")).ToString) Then
                            drAuthorize("PRDOB") = CDate(IIf(IsDBNull(lrOld.Item("PRDOB")), "", lrOld.Item("PRDOB")).ToString).ToString("dd/MM/yyyy")
                        Else
                            drAuthorize("PRDOB") = "__/__/____"
                        End If
                        drAuthorize("PRAltEmail") = IIf(IsDBNull(lrOld.Item("PRAltEmail")), "", lrOld.Item("PRAltEmail")).ToString
                        drAuthorize("PRAltPhone") = IIf(IsDBNull(lrOld.Item("PRAltPhone")), "", lrOld.Item("PRAltPhone")).ToString
                        drAuthorize("PRALTSTD") = ""

                        ' These credentials overwrite the blank defaults set during the first
                        ' pass, on the assessee row that is saved after the loop.
                        drAssessee("TANRegNo") = IIf(IsDBNull(lrOld.Item("TANRegNo")), "", lrOld.Item("TANRegNo")).ToString
                        drAssessee("NSDLLogin") = IIf(IsDBNull(lrOld.Item("LoginID")), "", lrOld.Item("LoginID")).ToString
                        drAssessee("NSDLPassword") = IIf(IsDBNull(lrOld.Item("LoginPassword")), "", lrOld.Item("LoginPassword")).ToString
                        drAssessee("TRACESLogin") = IIf(IsDBNull(lrOld.Item("TRACESLogin")), "", lrOld.Item("TRACESLogin")).ToString
                        drAssessee("TRACESPassword") = IIf(IsDBNull(lrOld.Item("TRACESPassword")), "", lrOld.Item("TRACESPassword")).ToString

                        tblAuthorize.Rows.Add(drAuthorize)

                    End If

                End If
                ' The reader is closed before the next command runs on the same connection,
                ' because an ADO.NET connection allows only one open reader at a time.
                lrOld.Close()
                olecmdold = Nothing

                Dim adpoldBank As New OleDbDataAdapter
                Dim dstoldBank As New DataSet
                Dim tbloldBank As New DataTable

                ' Bank rows come from Assessee.mdb through cnAssessee, unlike the other child
                ' tables, which are read from TPForms.mdb.
                lstrSQL = "Select * From Bank Where AssesseeNo=" & lngOldAssesseeNo.ToString

                adpoldBank = New OleDbDataAdapter(lstrSQL, cnAssessee)
                adpoldBank.Fill(dstoldBank, "BankOld")
                tbloldBank = dstoldBank.Tables("BankOld")

                If tblBank.Select("AssesseeNo=" & lngAssesseeNo.ToString).Length = 0 Then

                    For lngCh = 0 To tbloldBank.Rows.Count - 1
                        drBankOld = tbloldBank.Rows(lngCh)
                        drBank = tblBank.NewRow

                        drBank("AssesseeNo") = lngAssesseeNo
                        drBank("BankName") = IIf(IsDBNull(drBankOld("Bank_Name")), "", drBankOld("Bank_Name")).ToString
                        drBank("BranchAddress") = IIf(IsDBNull(drBankOld("Branch_Address")), "", drBankOld("Branch_Address")).ToString
                        ' The BSR code is the bank code followed by the branch code, with nulls
                        ' treated as "". For example, 123 and 4567 give "1234567".
                        drBank("BSRCode") = IIf(IsDBNull(drBankOld("Bank_Code")), "", drBankOld("Bank_Code")).ToString & IIf(IsDBNull(drBankOld("Branch_Code")), "", drBankOld("Branch_Code")).ToString
                        drBank("Account_Type") = IIf(IsDBNull(drBankOld("Account_Type")), "", drBankOld("Account_Type")).ToString
                        ' ECS takes the numeric value of Account_Type, so "1" gives 1 and
                        ' non-numeric text gives 0.
                        drBank("ECS") = Val(IIf(IsDBNull(drBankOld("Account_Type")), "", drBankOld("Account_Type")).ToString)
                        drBank("MICR_Code") = IIf(IsDBNull(drBankOld("MICR_Code")), "", drBankOld("MICR_Code")).ToString
                        drBank("Account_Number") = IIf(IsDBNull(drBankOld("Account_Number")), "", drBankOld("Account_Number")).ToString
                        If tbloldBank.Columns.Contains("IFSCCode") = True Then
                            drBank("IFSCCode") = IIf(IsDBNull(drBankOld("IFSCCode")), "", drBankOld("IFSCCode")).ToString
                        End If
                        If tbloldBank.Columns.Contains("City") = True Then
                            drBank("City") = IIf(IsDBNull(drBankOld("City")), "", drBankOld("City")).ToString
                        End If
                        tblBank.Rows.Add(drBank)
                    Next



                End If

                ' AY is compared as text, so only returns whose AY sorts at or after "2014" are
                ' read.
                lstrSQL = "Select * From [TDS Return Details] Where AssesseeNo=" & lngOldAssesseeNo.ToString & " And AY >= '2014'"

                olecmdold = New OleDbCommand(lstrSQL, cnTPForms)
                lrOld = olecmdold.ExecuteReader()
                ' The reader is opened whether or not rows are copied, and it is closed after the
                ' check in both cases.
                If tblReturn.Select("AssesseeNo=" & lngAssesseeNo.ToString).Length = 0 Then
                    Do While lrOld.Read
                        drReturn = tblReturn.NewRow

                        drReturn("AssesseeNo") = lngAssesseeNo
                        ' FY is built from AY: the year before, a dash, then AY. For example, AY
                        ' "2015" gives "2014-2015". A null AY gives Val 0, so the result is "-1-".
                        drReturn("FY") = Val(IIf(IsDBNull(lrOld.Item("AY")), "", lrOld.Item("AY")).ToString) - 1 & "-" & IIf(IsDBNull(lrOld.Item("AY")), "", lrOld.Item("AY")).ToString
                        drReturn("TDSForm") = IIf(IsDBNull(lrOld.Item("TDSForm")), "", lrOld.Item("TDSForm")).ToString
                        drReturn("Quarter") = IIf(IsDBNull(lrOld.Item("Quarter")), "", lrOld.Item("Quarter")).ToString
                        drReturn("AckNo") = IIf(IsDBNull(lrOld.Item("AckNo")), "", lrOld.Item("AckNo")).ToString

                        ' Codes "0", "1" and "2" become status text. Any other value, including
                        ' null, becomes "".
                        Select Case IIf(IsDBNull(lrOld.Item("ReturnStatus")), "", lrOld.Item("ReturnStatus")).ToString
                            Case "0"
                                drReturn("ReturnStatus") = "Original Return Filed"
                            Case "1"
                                drReturn("ReturnStatus") = "Return Pending"
                            Case "2"
                                drReturn("ReturnStatus") = "Revised Return Filed"
                            Case Else
                                drReturn("ReturnStatus") = ""
                        End Select

                        drReturn("ReturnDate") = IIf(IsDBNull(lrOld.Item("ReturnDate")), "", lrOld.Item("ReturnDate")).ToString
                        drReturn("ReceiptNo") = IIf(IsDBNull(lrOld.Item("ReceiptNo")), "", lrOld.Item("ReceiptNo")).ToString
                        drReturn("CorrectionType") = IIf(IsDBNull(lrOld.Item("CorrectionType")), "", lrOld.Item("CorrectionType")).ToString
                        drReturn("Remarks") = IIf(IsDBNull(lrOld.Item("Remarks")), "", lrOld.Item("Remarks")).ToString

                        tblReturn.Rows.Add(drReturn)
                    Loop
                End If
                lrOld.Close()
                olecmdold = Nothing

                ' Deductees are read from TPForms.mdb and copied only when the target has none for
                ' the new AssesseeNo. Only the name and PAN are trimmed.
                lstrSQL = "Select * From DeducteeDetails Where AssesseeNo=" & lngOldAssesseeNo.ToString

                olecmdold = New OleDbCommand(lstrSQL, cnTPForms)
                lrOld = olecmdold.ExecuteReader()
                If tblDeductee.Select("AssesseeNo=" & lngAssesseeNo.ToString).Length = 0 Then
                    Do While lrOld.Read
                        drDeductee = tblDeductee.NewRow

                        drDeductee("AssesseeNo") = lngAssesseeNo
                        drDeductee("DeducteeName") = IIf(IsDBNull(lrOld.Item("DeducteeName")), "", lrOld.Item("DeducteeName")).ToString.Trim
                        drDeductee("PAN") = IIf(IsDBNull(lrOld.Item("PAN")), "", lrOld.Item("PAN")).ToString.Trim
                        drDeductee("Address1") = IIf(IsDBNull(lrOld.Item("Address1")), "", lrOld.Item("Address1")).ToString
                        drDeductee("Address2") = IIf(IsDBNull(lrOld.Item("Address2")), "", lrOld.Item("Address2")).ToString
                        drDeductee("Address3") = IIf(IsDBNull(lrOld.Item("Address3")), "", lrOld.Item("Address3")).ToString
                        drDeductee("FormNo") = IIf(IsDBNull(lrOld.Item("FormNo")), "", lrOld.Item("FormNo")).ToString
                        drDeductee("Pin") = IIf(IsDBNull(lrOld.Item("Pin")), "", lrOld.Item("Pin")).ToString
                        drDeductee("DeducteeID") = IIf(IsDBNull(lrOld.Item("ID")), "", lrOld.Item("ID")).ToString
                        drDeductee("Status") = IIf(IsDBNull(lrOld.Item("Status")), "", lrOld.Item("Status")).ToString
                        drDeductee("Sex") = IIf(IsDBNull(lrOld.Item("Sex")), "", lrOld.Item("Sex")).ToString
                        drDeductee("DOB") = IIf(IsDBNull(lrOld.Item("DOB")), "", lrOld.Item("DOB")).ToString
                        drDeductee("Designation") = IIf(IsDBNull(lrOld.Item("Designation")), "", lrOld.Item("Designation")).ToString
                        drDeductee("JoiningDate") = IIf(IsDBNull(lrOld.Item("JoiningDate")), "", lrOld.Item("JoiningDate")).ToString
                        drDeductee("LeavingDate") = IIf(IsDBNull(lrOld.Item("LeavingDate")), "", lrOld.Item("LeavingDate")).ToString
                        drDeductee("Branch") = IIf(IsDBNull(lrOld.Item("Branch")), "", lrOld.Item("Branch")).ToString
                        drDeductee("ResStatus") = IIf(IsDBNull(lrOld.Item("ResStatus")), "", lrOld.Item("ResStatus")).ToString
                        ' PANVerified is stored as a number. Null or non-numeric text gives 0.
                        drDeductee("PANVerified") = Val(IIf(IsDBNull(lrOld.Item("PANVerified")), "", lrOld.Item("PANVerified")).ToString)
                        tblDeductee.Rows.Add(drDeductee)
                    Loop
                End If
                lrOld.Close()
                olecmdold = Nothing
            End If


        Next

        ' The assessee rows are saved first, carrying the DeductorType and login values added in
        ' the loop. The child tables follow, and each call is handed the table whose pending
        ' changes are to be written.
        Connect.UpdateDataSet(lstrSQL, tblAssesseeNew)
        Connect.UpdateDataSet(lstrSQL, tblBank)
        Connect.UpdateDataSet(lstrSQL, tblAuthorize)
        Connect.UpdateDataSet(lstrSQL, tblReturn)
        Connect.UpdateDataSet(lstrSQL, tblDeductee)
        MsgBox("Data Imported Successfully")
        ' LoadGroup on the index form runs only after every save has succeeded. An error skips it
        ' and goes to L5.
        frmAssesseeIndex.LoadGroup()
' Shared cleanup for success and error. Closing a connection that never opened is allowed, so an
' early failure still ends here without a second error.
L4:
        cnAssessee.Close()
        cnTPForms.Close()
        Exit Sub
' Shows the handler's name with the error text, then resumes at L4 so both connections are closed
' before leaving.
L5:
        MsgBox("frmImportMissingAssessee - btnImportData_Click : " & vbCrLf & Err.Description)
        Resume L4
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The chosen folder replaces the path. A cancelled new dialog returns an empty SelectedPath,
    ''' which clears the box, and the handlers then ask for a path.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim objDialogFile As New FolderBrowserDialog
        objDialogFile.ShowDialog()
        txtDBPath.Text = objDialogFile.SelectedPath
    End Sub

    ''' <summary>
    ''' Hover shows btnImage.Image and leave restores btnImage.BackgroundImage. The same pair is
    ''' used for each of the three buttons.
    ''' </summary>
    Private Sub btnBrowse_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.MouseHover
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnBrowse_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.MouseLeave
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnImportData_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportData.MouseHover
        btnImportData.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportData_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportData.MouseLeave
        btnImportData.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

    End Sub

    ''' <summary>
    ''' Sets the column 1 tick on every non-empty grid row to match chkAll, which decides the rows
    ''' the import will collect.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim lngCnt As Integer
        If chkAll.Checked = True Then

            For lngCnt = 0 To sprAssessee_Sheet1.NonEmptyRowCount - 1
                sprAssessee_Sheet1.Cells(lngCnt, 1).Value = True
            Next
        Else
            For lngCnt = 0 To sprAssessee_Sheet1.NonEmptyRowCount - 1
                sprAssessee_Sheet1.Cells(lngCnt, 1).Value = False
            Next
        End If
    End Sub


End Class
