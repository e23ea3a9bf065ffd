' Copies assessee records and their related data from three Jet databases in a folder the user
' chooses into the program's own tables, reached through Connect.GetTable and
' Connect.UpdateDataSet. When the form loads, the folder box is filled from a registry setting;
' Browse lets the user replace it. The import runs in two passes. The first pass copies each
' qualifying assessee and records its source number in OldAssesseeNo. The second pass uses that
' link to copy authority, bank, return and deductee rows under the new AssesseeNo. The three
' connections are opened at the start of the import and closed on every exit path.
Imports System.Data.OleDb
Imports Microsoft.Win32
Public Class frmImportAssessee
    ''' <summary>
    ''' Connection to Assessee.mdb in the chosen folder. It supplies the AssesseeInfo and Bank rows
    ''' and is opened and closed only inside btnImportData_Click.
    ''' </summary>
    Public cnAssessee As New OleDb.OleDbConnection
    ''' <summary>
    ''' Connection to TPForms.mdb, which supplies the TDSAuthority, [TDS Return Details] and
    ''' DeducteeDetails readers. These readers share this one connection, so each is closed before
    ''' the next ExecuteReader.
    ''' </summary>
    Public cnTPForms As New OleDb.OleDbConnection
    ''' <summary>
    ''' Connection to TPAdmin.mdb, used only for the Company_Product_Flag lookup that decides which
    ''' assessees qualify.
    ''' </summary>
    Public cnTPAdmin As New OleDb.OleDbConnection

    ''' <summary>
    ''' Takes its background, button images and colour from frmAssesseeIndex so both forms look
    ''' alike, then fills the folder box from the registry.
    ''' </summary>
    Private Sub frmImportAssessee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnImportData.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackColor = frmAssesseeIndex.BackColor

        ' Any error from here on, such as a registry read failing, is skipped silently, and the
        ' folder box may stay empty. btnImportData_Click refuses an empty box.
        On Error Resume Next
        Dim CheckServer As Boolean, CheckClient As Boolean

        ' The "Forms Installation" value picks the mode. A missing value compares unequal to both
        ' strings, so neither flag is set.
        If Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\TaxPro Forms", "Forms Installation", "") = "Server" Then
            CheckServer = True
        ElseIf Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\TaxPro Forms", "Forms Installation", "") = "Client" Then
            CheckClient = True
        End If

        ' A client installation reads TPDBPathServer. A server installation, and every other case,
        ' reads TPDBPath, so the two inner branches give the same result.
        If CheckClient = True Then
            txtDBPath.Text = Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\Shared", "TPDBPathServer", "")
        Else
            If CheckServer = True Then
                txtDBPath.Text = Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\Shared", "TPDBPath", "")
            Else
                txtDBPath.Text = Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\Shared", "TPDBPath", "")
            End If
        End If

    End Sub

    ''' <summary>
    ''' The ShowDialog result is not checked. After Cancel, the box receives the dialog's
    ''' SelectedPath, which is empty for a new dialog, and the import will then ask for a path.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim oFile As New FolderBrowserDialog
        oFile.ShowDialog()
        txtDBPath.Text = oFile.SelectedPath
    End Sub

    ''' <summary>
    ''' Does the whole import. It opens the three source connections and loads the target tables
    ''' into memory. It adds new assessees and saves them, reloads them to learn their new numbers,
    ''' and then adds the child rows. All remaining tables are saved at the end. Any error jumps to
    ''' Err_Handler, which reports it and resumes into the cleanup at Exit_Err_Handler.
    ''' </summary>
    Private Sub btnImportData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportData.Click
        On Error GoTo Err_Handler
        ' With no folder given, control goes straight to cleanup. Closing connections that were
        ' never opened does nothing there.
        If txtDBPath.Text = "" Then
            MsgBox("Please provide the database path for Importing the data")
            GoTo Exit_Err_Handler
        End If
        Dim ConString As String
        ' All three database files must sit in the chosen folder under these fixed names. The
        ' folder text is joined with a backslash and the file name.
        ConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtDBPath.Text & "\Assessee.mdb;Jet OLEDB:Database Password=<assessee-db-password>;"
        cnAssessee.ConnectionString = ConString
        cnAssessee.Open()
        ConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtDBPath.Text & "\TPForms.mdb;Jet OLEDB:Database Password=<forms-db-password>;"
        cnTPForms.ConnectionString = ConString
        cnTPForms.Open()
        ConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtDBPath.Text & "\TPAdmin.mdb;Jet OLEDB:Database Password=<forms-db-password>;"
        cnTPAdmin.ConnectionString = ConString
        cnTPAdmin.Open()

        Dim StrSQL As String
        Dim daProductFlag As New OleDbDataAdapter
        Dim dsProductFlag As New DataSet
        Dim dtblProductFlag As New DataTable
        ' Called before the first reads through Connect. The product flags themselves come from
        ' TPAdmin.mdb through cnTPAdmin, not through Connect.
        DataGateway.CheckDatabaseConnection()
        ' Only company 1's flags are read. An assessee with no row here is never imported.
        StrSQL = "Select * From Company_Product_Flag Where Company_ID=1"
        daProductFlag = New OleDbDataAdapter(StrSQL, cnTPAdmin)
        daProductFlag.Fill(dsProductFlag, "ProductFlag")
        dtblProductFlag = dsProductFlag.Tables("ProductFlag")

        Dim dtblAssesseeInfo As New DataTable
        DataGateway.CheckDatabaseConnection()
        ' Each target table is loaded whole, once. It serves both as the duplicate check, through
        ' DataTable.Select, and as the buffer that collects new rows until UpdateDataSet runs.
        StrSQL = "Select * From TDS_AssesseeInfo"
        dtblAssesseeInfo = Connect.GetTable(StrSQL)
        Dim drAssesseeInfo As DataRow

        Dim dtblTDSAuthority As New DataTable
        StrSQL = "Select * From TDS_TDSAuthority"
        dtblTDSAuthority = Connect.GetTable(StrSQL)
        Dim drTDSAuthority As DataRow


        Dim dtblDeduteeDetails As New DataTable
        StrSQL = "Select * From TDS_DeducteeDetails"
        dtblDeduteeDetails = Connect.GetTable(StrSQL)
        Dim drDeducteeDetails As DataRow

        Dim dtblBank As New DataTable
        StrSQL = "Select * From TDS_Bank"
        dtblBank = Connect.GetTable(StrSQL)
        Dim drBank As DataRow

        Dim dtblTDSReturnDetails As New DataTable
        StrSQL = "Select * From TDS_ReturnDetails"
        dtblTDSReturnDetails = Connect.GetTable(StrSQL)
        Dim drTDSReturnDetails As DataRow

        Dim daAssessee As New OleDbDataAdapter
        Dim dsAssessee As New DataSet
        Dim dtblAssessee As New DataTable
        ' The source assessee list. Every row is examined, but only those passing the flag and
        ' duplicate checks below are copied.
        StrSQL = "Select * From AssesseeInfo"
        daAssessee = New OleDbDataAdapter(StrSQL, cnAssessee)
        daAssessee.Fill(dsAssessee, "AssesseeOld")
        dtblAssessee = dsAssessee.Tables("AssesseeOld")

        ' Despite their Str prefix, the assessee numbers are Long. StrAssesseeNo holds a target
        ' number and StrOldAssesseeNo holds a source number.
        Dim X As Integer, StrAssesseeNo As Long, StrOldAssesseeNo As Long, StrSourceNo As Long, intProductFlag As Integer
        For X = 0 To dtblAssessee.Rows.Count - 1
            intProductFlag = 0
            ' A null AssesseeNo becomes "", and Val("") gives 0. Such a row is then looked up as
            ' AssesseeNo=0 in the flag table.
            StrSourceNo = Val(IIf(IsDBNull(dtblAssessee.Rows(X).Item("AssesseeNo")), "", dtblAssessee.Rows(X).Item("AssesseeNo")).ToString.Trim)
            If dtblProductFlag.Select("AssesseeNo=" & StrSourceNo.ToString).Length > 0 Then
                intProductFlag = dtblProductFlag.Select("AssesseeNo=" & StrSourceNo.ToString())(0).Item("Product_Flag")
                ' Bit value 4 of Product_Flag must be set. For example, 6 And 4 gives 4, which is
                ' True, so the row is imported; 3 And 4 gives 0, so it is skipped.
                If intProductFlag And 4 Then
                    ' The row is skipped if an earlier import already carried this source number
                    ' in OldAssesseeNo, or if the target already holds the same PAN and TAN pair.
                    ' This makes a repeated import add no duplicate assessees. Both conditions are
                    ' always evaluated, because And does not short-circuit.
                    If dtblAssesseeInfo.Select("OldAssesseeNo=" & StrSourceNo.ToString).Length = 0 And _
                        dtblAssesseeInfo.Select("PAN='" + dtblAssessee.Rows(X).Item("PAN").ToString + "' And TAN='" + dtblAssessee.Rows(X).Item("TAN") + "'").Length = 0 Then
                        drAssesseeInfo = dtblAssesseeInfo.NewRow()
                        ' Every text column is copied with DBNull turned into "" and trimmed, so
                        ' the target gets empty strings rather than nulls.
                        drAssesseeInfo.Item("Name_Prefix") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("Name_Prefix")), "", dtblAssessee.Rows(X).Item("Name_Prefix")).ToString.Trim
                        drAssesseeInfo.Item("Assessee_Name") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("Assessee_Name")), "", dtblAssessee.Rows(X).Item("Assessee_Name")).ToString.Trim
                        drAssesseeInfo.Item("Assessee_Group") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("Assessee_Group")), "", dtblAssessee.Rows(X).Item("Assessee_Group")).ToString.Trim
                        ' Father_Name is kept only when the status text is exactly "0", which the
                        ' mapping below turns into Individual. A null status clears Father_Name
                        ' here, yet Val("") still maps it to Individual below.
                        If IIf(IsDBNull(dtblAssessee.Rows(X).Item("Status")), "", dtblAssessee.Rows(X).Item("Status")).ToString.Trim = "0" Then
                            drAssesseeInfo.Item("Father_Name") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("Father_Name")), "", dtblAssessee.Rows(X).Item("Father_Name")).ToString.Trim
                        Else
                            drAssesseeInfo.Item("Father_Name") = ""
                        End If
                        drAssesseeInfo.Item("PAN") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("PAN")), "", dtblAssessee.Rows(X).Item("PAN")).ToString.Trim
                        drAssesseeInfo.Item("TAN") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("TAN")), "", dtblAssessee.Rows(X).Item("TAN")).ToString.Trim
                        drAssesseeInfo.Item("Office_Name") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("Office_Name")), "", dtblAssessee.Rows(X).Item("Office_Name")).ToString.Trim
                        drAssesseeInfo.Item("Address1") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("Address1")), "", dtblAssessee.Rows(X).Item("Address1")).ToString.Trim
                        drAssesseeInfo.Item("Address2") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("Address2")), "", dtblAssessee.Rows(X).Item("Address2")).ToString.Trim
                        drAssesseeInfo.Item("City") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("City")), "", dtblAssessee.Rows(X).Item("City")).ToString.Trim
                        drAssesseeInfo.Item("District") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("District")), "", dtblAssessee.Rows(X).Item("District")).ToString.Trim
                        ' The old state name is renamed to the current one. The match is exact on
                        ' the untrimmed text, and State is the one copied column that is never
                        ' trimmed.
                        If IIf(IsDBNull(dtblAssessee.Rows(X).Item("State")), "", dtblAssessee.Rows(X).Item("State")).ToString = "UTTARANCHAL" Then
                            drAssesseeInfo.Item("State") = "UTTARAKHAND"
                        Else
                            drAssesseeInfo.Item("State") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("State")), "", dtblAssessee.Rows(X).Item("State")).ToString
                        End If
                        drAssesseeInfo.Item("PIN") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("PIN")), "", dtblAssessee.Rows(X).Item("PIN")).ToString.Trim
                        drAssesseeInfo.Item("Phone") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("Phone")), "", dtblAssessee.Rows(X).Item("Phone")).ToString.Trim
                        drAssesseeInfo.Item("eMail") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("eMail")), "", dtblAssessee.Rows(X).Item("eMail")).ToString.Trim
                        ' The source stores status as a number, and the target stores the label.
                        ' For example, "11" becomes "Private Company". A blank or non-numeric
                        ' value gives Val 0, which is Individual; only numbers outside 0 to 14
                        ' give "".
                        Select Case Val(IIf(IsDBNull(dtblAssessee.Rows(X).Item("Status")), "", dtblAssessee.Rows(X).Item("Status")).ToString.Trim)
                            Case 0
                                drAssesseeInfo.Item("Status") = "Individual"
                            Case 1
                                drAssesseeInfo.Item("Status") = "HUF"
                            Case 2
                                drAssesseeInfo.Item("Status") = "Firm"
                            Case 3
                                drAssesseeInfo.Item("Status") = "Professional Firm"
                            Case 4
                                drAssesseeInfo.Item("Status") = "Unregistered Firm"
                            Case 5
                                drAssesseeInfo.Item("Status") = "AOP"
                            Case 6
                                drAssesseeInfo.Item("Status") = "AOP (Trusts)"
                            Case 7
                                drAssesseeInfo.Item("Status") = "BOI"
                            Case 8
                                drAssesseeInfo.Item("Status") = "Artificial Juridical Person"
                            Case 9
                                drAssesseeInfo.Item("Status") = "Co-operative Society"
                            Case 10
                                drAssesseeInfo.Item("Status") = "Public Company"
                            Case 11
                                drAssesseeInfo.Item("Status") = "Private Company"
                            Case 12
                                drAssesseeInfo.Item("Status") = "Local Authority"
                            Case 13
                                drAssesseeInfo.Item("Status") = "Foreign Company"
                            Case 14
                                drAssesseeInfo.Item("Status") = "Limited Liability Firm"
                            Case Else
                                drAssesseeInfo.Item("Status") = ""
                        End Select

                        ' Same number-to-label conversion. A blank value gives 0 and so becomes
                        ' "Resident".
                        Select Case Val(IIf(IsDBNull(dtblAssessee.Rows(X).Item("Residential_Status")), "", dtblAssessee.Rows(X).Item("Residential_Status")).ToString.Trim)
                            Case 0
                                drAssesseeInfo.Item("Residential_Status") = "Resident"
                            Case 1
                                drAssesseeInfo.Item("Residential_Status") = "Non-Resident"
                            Case 2
                                drAssesseeInfo.Item("Residential_Status") = "R-NOR"
                            Case Else
                                drAssesseeInfo.Item("Residential_Status") = ""
                        End Select

                        ' A readable date is stored as dd/MM/yyyy text. Anything else, including
                        ' null, gets the blank mask "__/__/____" that the target uses for an empty
                        ' date.
                        If IsDate(IIf(IsDBNull(dtblAssessee.Rows(X).Item("Date_of_Birth")), "", dtblAssessee.Rows(X).Item("Date_of_Birth")).ToString) Then
                            drAssesseeInfo.Item("Date_of_Birth") = CDate(IIf(IsDBNull(dtblAssessee.Rows(X).Item("Date_of_Birth")), "", dtblAssessee.Rows(X).Item("Date_of_Birth")).ToString()).ToString("dd/MM/yyyy")

                        Else
                            drAssesseeInfo.Item("Date_of_Birth") = "__/__/____"
                        End If

                        drAssesseeInfo.Item("Ward") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("Ward")), "", dtblAssessee.Rows(X).Item("Ward")).ToString.Trim

                        ' A blank or non-numeric value maps to "Male", because Val returns 0.
                        Select Case Val(IIf(IsDBNull(dtblAssessee.Rows(X).Item("Sex")), "", dtblAssessee.Rows(X).Item("Sex")).ToString.Trim)
                            Case 0
                                drAssesseeInfo.Item("Sex") = "Male"
                            Case 1
                                drAssesseeInfo.Item("Sex") = "Female"
                            Case Else
                                drAssesseeInfo.Item("Sex") = ""
                        End Select

                        drAssesseeInfo.Item("File_No") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("File_No")), "", dtblAssessee.Rows(X).Item("File_No")).ToString.Trim
                        ' New assessees start with Call_Flag and PwdProtectedFlag at 0. The
                        ' contact, login and category columns start as "" rather than null.
                        ' DeductorType, TANRegNo and the NSDL and TRACES logins are filled in
                        ' later by the second pass when a TDSAuthority row exists.
                        drAssesseeInfo.Item("Call_Flag") = 0
                        rtfRemark.Text = ""
                        ' Remarks is filled by way of the hidden rich text box, and is not trimmed.
                        rtfRemark.Text = IIf(IsDBNull(dtblAssessee.Rows(X).Item("Remarks")), "", dtblAssessee.Rows(X).Item("Remarks"))
                        drAssesseeInfo.Item("Remarks") = rtfRemark.Text
                        drAssesseeInfo.Item("FirstName") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("FirstName")), "", dtblAssessee.Rows(X).Item("FirstName")).ToString.Trim
                        drAssesseeInfo.Item("MiddleName") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("MiddleName")), "", dtblAssessee.Rows(X).Item("MiddleName")).ToString.Trim
                        drAssesseeInfo.Item("LastName") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("LastName")), "", dtblAssessee.Rows(X).Item("LastName")).ToString.Trim
                        drAssesseeInfo.Item("Address3") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("Address3")), "", dtblAssessee.Rows(X).Item("Address3")).ToString.Trim
                        drAssesseeInfo.Item("Address4") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("Address4")), "", dtblAssessee.Rows(X).Item("Address4")).ToString.Trim
                        drAssesseeInfo.Item("Fax") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("Fax")), "", dtblAssessee.Rows(X).Item("Fax")).ToString.Trim
                        drAssesseeInfo.Item("MobileNo") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("MobileNo")), "", dtblAssessee.Rows(X).Item("MobileNo")).ToString.Trim
                        drAssesseeInfo.Item("STDCode") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("STDCode")), "", dtblAssessee.Rows(X).Item("STDCode")).ToString.Trim
                        drAssesseeInfo.Item("PwdProtectedFlag") = 0
                        drAssesseeInfo.Item("AltSTD") = ""
                        drAssesseeInfo.Item("AltPhone") = ""
                        drAssesseeInfo.Item("MobileNo2") = ""
                        drAssesseeInfo.Item("Email2") = ""
                        drAssesseeInfo.Item("BranchName") = ""
                        drAssesseeInfo.Item("DeductorType") = ""
                        drAssesseeInfo.Item("SubGroup") = ""
                        drAssesseeInfo.Item("Category") = ""
                        drAssesseeInfo.Item("AsdhaarNo") = ""
                        drAssesseeInfo.Item("TANRegNo") = ""
                        ' Some source databases lack this column. Each column-present check leaves
                        ' the target column untouched when the source column is absent.
                        If dtblAssessee.Columns.Contains("EfilingPassword") = True Then
                            drAssesseeInfo.Item("ITEfilingPassword") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("EfilingPassword")), "", dtblAssessee.Rows(X).Item("EfilingPassword")).ToString.Trim
                        End If
                        drAssesseeInfo.Item("NSDLLogin") = ""
                        drAssesseeInfo.Item("NSDLPassword") = ""
                        drAssesseeInfo.Item("TRACESLogin") = ""
                        drAssesseeInfo.Item("TRACESPassword") = ""
                        drAssesseeInfo.Item("TDSLogin") = ""
                        drAssesseeInfo.Item("TDSPassword") = ""
                        ' Stores the source number on the new row. The second pass uses it to find
                        ' the child rows, and later runs use it to detect assessees already
                        ' imported.
                        drAssesseeInfo.Item("OldAssesseeNo") = Val(IIf(IsDBNull(dtblAssessee.Rows(X).Item("AssesseeNo")), "", dtblAssessee.Rows(X).Item("AssesseeNo")).ToString.Trim)
                        If dtblAssessee.Columns.Contains("TRACESTaxPayerID") = True Then
                            drAssesseeInfo.Item("TaxPayerID") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("TRACESTaxPayerID")), "", dtblAssessee.Rows(X).Item("TRACESTaxPayerID")).ToString.Trim
                        End If
                        If dtblAssessee.Columns.Contains("TRACESTaxPayerPassword") = True Then
                            drAssesseeInfo.Item("TaxPayerPassword") = IIf(IsDBNull(dtblAssessee.Rows(X).Item("TRACESTaxPayerPassword")), "", dtblAssessee.Rows(X).Item("TRACESTaxPayerPassword")).ToString.Trim
                        End If
                        ' Added only to the in-memory table. Nothing reaches the target until
                        ' UpdateDataSet.
                        dtblAssesseeInfo.Rows.Add(drAssesseeInfo)
                    End If
                End If
            End If
        Next
        On Error GoTo Err_Handler
        ' New assessees are saved before any child rows are built. These rows never set
        ' AssesseeNo, so the table is reloaded just below to read the numbers the target gave
        ' them. Without the reload, the children would have no AssesseeNo to point at.
        Connect.UpdateDataSet(StrSQL, dtblAssesseeInfo)
        StrSQL = "Select * From TDS_AssesseeInfo"
        dtblAssesseeInfo = New DataTable
        dtblAssesseeInfo = Connect.GetTable(StrSQL)

        Dim cmdTPItD As New OleDbCommand, rstTPItD As OleDbDataReader
        ' Walks every target assessee, including those imported on earlier runs. Each child table
        ' is filled only when it has no rows yet for that AssesseeNo, so a rerun adds nothing
        ' twice.
        For X = 0 To dtblAssesseeInfo.Rows.Count - 1
            drAssesseeInfo = dtblAssesseeInfo.Rows(X)
            StrAssesseeNo = drAssesseeInfo("AssesseeNo")
            ' Assessees created in the program rather than imported have a null or 0 OldAssesseeNo
            ' and are passed over.
            StrOldAssesseeNo = Val(IIf(IsDBNull(drAssesseeInfo("OldAssesseeNo")), 0, drAssesseeInfo("OldAssesseeNo")))
            If StrOldAssesseeNo > 0 Then

                ' Only the first TDSAuthority row for the source assessee is used.
                StrSQL = "Select * From TDSAuthority Where AssesseeNo=" & StrOldAssesseeNo.ToString
                cmdTPItD = New OleDbCommand(StrSQL, cnTPForms)
                rstTPItD = cmdTPItD.ExecuteReader

                ' If the source has no authority row, nothing is added here, and the assessee
                ' keeps the blank DeductorType and login fields set in the first pass.
                If rstTPItD.Read Then
                    If dtblTDSAuthority.Select("AssesseeNo=" & StrAssesseeNo.ToString).Length = 0 Then
                        drTDSAuthority = dtblTDSAuthority.NewRow()
                        drTDSAuthority.Item("AssesseeNo") = StrAssesseeNo
                        drTDSAuthority.Item("PRName") = IIf(IsDBNull(rstTPItD.Item("PRName")), "", rstTPItD.Item("PRName")).ToString
                        drTDSAuthority.Item("PRDesignation") = IIf(IsDBNull(rstTPItD.Item("PRDesignation")), "", rstTPItD.Item("PRDesignation")).ToString
                        drTDSAuthority.Item("PRFlat") = IIf(IsDBNull(rstTPItD.Item("PRFlat")), "", rstTPItD.Item("PRFlat")).ToString
                        drTDSAuthority.Item("PRPremises") = IIf(IsDBNull(rstTPItD.Item("PRPremises")), "", rstTPItD.Item("PRPremises")).ToString
                        drTDSAuthority.Item("PRRoad") = IIf(IsDBNull(rstTPItD.Item("PRRoad")), "", rstTPItD.Item("PRRoad")).ToString
                        drTDSAuthority.Item("PRArea") = IIf(IsDBNull(rstTPItD.Item("PRArea")), "", rstTPItD.Item("PRArea")).ToString
                        drTDSAuthority.Item("PRCity") = IIf(IsDBNull(rstTPItD.Item("PRCity")), "", rstTPItD.Item("PRCity")).ToString
                        If IIf(IsDBNull(rstTPItD.Item("PRState")), "", rstTPItD.Item("PRState")) = "UTTARANCHAL" Then
                            drTDSAuthority.Item("PRState") = "UTTARAKHAND"
                        Else
                            drTDSAuthority.Item("PRState") = IIf(IsDBNull(rstTPItD.Item("PRState")), "", rstTPItD.Item("PRState"))
                        End If

                        drTDSAuthority.Item("PRSTD") = IIf(IsDBNull(rstTPItD.Item("PRSTD")), "", rstTPItD.Item("PRSTD")).ToString
                        drTDSAuthority.Item("PRPhone") = IIf(IsDBNull(rstTPItD.Item("PRPhone")), "", rstTPItD.Item("PRPhone")).ToString
                        drTDSAuthority.Item("PRPin") = IIf(IsDBNull(rstTPItD.Item("PRPin")), "", rstTPItD.Item("PRPin")).ToString
                        drTDSAuthority.Item("PREmailID") = IIf(IsDBNull(rstTPItD.Item("PREmailID")), "", rstTPItD.Item("PREmailID")).ToString
                        ' This writes to the assessee row, not the authority row. The change is
                        ' saved by the second UpdateDataSet on dtblAssesseeInfo at the end.
                        drAssesseeInfo.Item("DeductorType") = TaxPro_TDS.DecodeDeductorType(IIf(IsDBNull(rstTPItD.Item("DeductorType2")), "", rstTPItD.Item("DeductorType2")).ToString)
                        drTDSAuthority.Item("Remark") = IIf(IsDBNull(rstTPItD.Item("Remark")), "", rstTPItD.Item("Remark")).ToString
                        drTDSAuthority.Item("PRFatherName") = IIf(IsDBNull(rstTPItD.Item("PRFatherName")), "", rstTPItD.Item("PRFatherName")).ToString
                        drTDSAuthority.Item("PAOCode") = IIf(IsDBNull(rstTPItD.Item("PAOCode")), "", rstTPItD.Item("PAOCode")).ToString
                        drTDSAuthority.Item("DDOCode") = IIf(IsDBNull(rstTPItD.Item("DDOCode")), "", rstTPItD.Item("DDOCode")).ToString
                        ' The ministry combo box serves as a lookup table. The index is reset
                        ' first so that an empty code leaves Text as "".
                        cboMinistryName.SelectedIndex = -1
                        If IIf(IsDBNull(rstTPItD.Item("MinistryCode")), "", rstTPItD.Item("MinistryCode")).ToString <> "" Then
                            ' Code 99 selects fixed position 57. Any other code goes through
                            ' DecodeMinistryName, whose result is treated as 1-based. For example,
                            ' a result of 3 selects index 2, the third item.
                            If Val(IIf(IsDBNull(rstTPItD.Item("MinistryCode")), "", rstTPItD.Item("MinistryCode"))) = 99 Then
                                cboMinistryName.SelectedIndex = 57
                            Else
                                ' An index outside the list raises an error, which goes to
                                ' Err_Handler and ends the import before the final saves.
                                cboMinistryName.SelectedIndex = TaxPro_TDS.DecodeMinistryName(IIf(IsDBNull(rstTPItD.Item("MinistryCode")), "", rstTPItD.Item("MinistryCode")).ToString) - 1
                            End If
                        End If

                        ' MinistryCode is stored as the selected item's display text, so it
                        ' depends on the order of the combo box items.
                        drTDSAuthority.Item("MinistryCode") = cboMinistryName.Text
                        drTDSAuthority.Item("PAORegistrationNumber") = IIf(IsDBNull(rstTPItD.Item("PAORegistrationNumber")), "", rstTPItD.Item("PAORegistrationNumber")).ToString
                        drTDSAuthority.Item("DDORegistrationNumber") = IIf(IsDBNull(rstTPItD.Item("DDORegistrationNumber")), "", rstTPItD.Item("DDORegistrationNumber")).ToString
                        drTDSAuthority.Item("MinistryOtherName") = IIf(IsDBNull(rstTPItD.Item("MinistryOtherName")), "", rstTPItD.Item("MinistryOtherName")).ToString
                        If IIf(IsDBNull(rstTPItD.Item("StateName")), "", rstTPItD.Item("StateName")).ToString = "UTTARANCHAL" Then
                            drTDSAuthority.Item("StateName") = "UTTARAKHAND"
                        Else
                            drTDSAuthority.Item("StateName") = IIf(IsDBNull(rstTPItD.Item("StateName")), "", rstTPItD.Item("StateName")).ToString
                        End If
                        drTDSAuthority.Item("CITAddress") = IIf(IsDBNull(rstTPItD.Item("CITAddress")), "", rstTPItD.Item("CITAddress")).ToString
                        drTDSAuthority.Item("CITPin") = IIf(IsDBNull(rstTPItD.Item("CITPin")), "", rstTPItD.Item("CITPin")).ToString
                        drTDSAuthority.Item("CitCity") = IIf(IsDBNull(rstTPItD.Item("CitCity")), "", rstTPItD.Item("CitCity")).ToString
                        drTDSAuthority.Item("PRMobileNo") = IIf(IsDBNull(rstTPItD.Item("PRMobileNo")), "", rstTPItD.Item("PRMobileNo")).ToString
                        drTDSAuthority.Item("MinistryType") = IIf(IsDBNull(rstTPItD.Item("MinistryType")), "", rstTPItD.Item("MinistryType")).ToString
                        drTDSAuthority.Item("AccountOfficerIDNo") = IIf(IsDBNull(rstTPItD.Item("AccountOfficerIDNo")), "", rstTPItD.Item("AccountOfficerIDNo")).ToString
                        drTDSAuthority.Item("PRPAN") = IIf(IsDBNull(rstTPItD.Item("PRPAN")), "", rstTPItD.Item("PRPAN")).ToString
                        ' Same date rule as Date_of_Birth: readable dates are stored as dd/MM/yyyy
                        ' text, and anything else as the blank mask.
                        If IsDate(IIf(IsDBNull(rstTPItD.Item("PRDOB")), "", rstTPItD.Item("PRDOB")).ToString) Then
                            drTDSAuthority.Item("PRDOB") = CDate(IIf(IsDBNull(rstTPItD.Item("PRDOB")), "", rstTPItD.Item("PRDOB")).ToString).ToString("dd/MM/yyyy")
                        Else
                            drTDSAuthority.Item("PRDOB") = "__/__/____"
                        End If
                        drTDSAuthority.Item("PRAltEmail") = IIf(IsDBNull(rstTPItD.Item("PRAltEmail")), "", rstTPItD.Item("PRAltEmail")).ToString
                        drTDSAuthority.Item("PRAltPhone") = IIf(IsDBNull(rstTPItD.Item("PRAltPhone")), "", rstTPItD.Item("PRAltPhone")).ToString
                        drTDSAuthority.Item("PRALTSTD") = ""
                        ' The registration number and portal logins move from the source authority
                        ' row onto the target assessee row.
                        drAssesseeInfo.Item("TANRegNo") = IIf(IsDBNull(rstTPItD.Item("TANRegNo")), "", rstTPItD.Item("TANRegNo")).ToString
                        drAssesseeInfo.Item("NSDLLogin") = IIf(IsDBNull(rstTPItD.Item("LoginID")), "", rstTPItD.Item("LoginID")).ToString
                        drAssesseeInfo.Item("NSDLPassword") = IIf(IsDBNull(rstTPItD.Item("LoginPassword")), "", rstTPItD.Item("LoginPassword")).ToString
                        drAssesseeInfo.Item("TRACESLogin") = IIf(IsDBNull(rstTPItD.Item("TRACESLogin")), "", rstTPItD.Item("TRACESLogin")).ToString
                        drAssesseeInfo.Item("TRACESPassword") = IIf(IsDBNull(rstTPItD.Item("TRACESPassword")), "", rstTPItD.Item("TRACESPassword")).ToString

                        dtblTDSAuthority.Rows.Add(drTDSAuthority)
                    End If
                End If
                ' Closed here because the bank, return and deductee steps below issue further
                ' commands on cnTPForms.
                rstTPItD.Close()
                cmdTPItD = Nothing

                ' Bank rows come from Assessee.mdb. Every source row for the old number is copied,
                ' but only if the target has no bank rows yet for the new number.
                Dim daBank As New OleDbDataAdapter
                Dim dsBank As New DataSet
                Dim dtblBank1 As New DataTable
                StrSQL = "Select * From Bank Where AssesseeNo=" & StrOldAssesseeNo.ToString
                daBank = New OleDbDataAdapter(StrSQL, cnAssessee)
                daBank.Fill(dsBank, "BankOld")
                dtblBank1 = dsBank.Tables("BankOld")
                Dim drBank1 As DataRow
                If dtblBank.Select("AssesseeNo=" & StrAssesseeNo.ToString).Length = 0 Then
                    Dim J As Integer
                    For J = 0 To dtblBank1.Rows.Count - 1
                        drBank1 = dtblBank1.Rows(J)
                        drBank = dtblBank.NewRow()
                        drBank.Item("AssesseeNo") = StrAssesseeNo
                        drBank.Item("BankName") = IIf(IsDBNull(drBank1.Item("Bank_Name")), "", drBank1.Item("Bank_Name")).ToString
                        drBank.Item("BranchAddress") = IIf(IsDBNull(drBank1.Item("Branch_Address")), "", drBank1.Item("Branch_Address")).ToString
                        ' BSRCode joins the bank code and branch code with no separator. For
                        ' example, "123" and "4567" give "1234567".
                        drBank.Item("BSRCode") = IIf(IsDBNull(drBank1.Item("Bank_Code")), "", drBank1.Item("Bank_Code")).ToString & IIf(IsDBNull(drBank1.Item("Branch_Code")), "", drBank1.Item("Branch_Code")).ToString
                        drBank.Item("Account_Type") = IIf(IsDBNull(drBank1.Item("Account_Type")), "", drBank1.Item("Account_Type")).ToString
                        ' ECS holds the numeric value of Account_Type. For example, "1" gives 1,
                        ' and text or a blank gives 0.
                        drBank.Item("ECS") = Val(IIf(IsDBNull(drBank1.Item("Account_Type")), "", drBank1.Item("Account_Type")).ToString)
                        drBank.Item("MICR_Code") = IIf(IsDBNull(drBank1.Item("MICR_Code")), "", drBank1.Item("MICR_Code")).ToString
                        drBank.Item("Account_Number") = IIf(IsDBNull(drBank1.Item("Account_Number")), "", drBank1.Item("Account_Number")).ToString
                        If dtblBank1.Columns.Contains("IFSCCode") = True Then
                            drBank.Item("IFSCCode") = IIf(IsDBNull(drBank1.Item("IFSCCode")), "", drBank1.Item("IFSCCode")).ToString
                        End If
                        If dtblBank1.Columns.Contains("City") = True Then
                            drBank.Item("City") = IIf(IsDBNull(drBank1.Item("City")), "", drBank1.Item("City")).ToString
                        End If
                        dtblBank.Rows.Add(drBank)
                    Next
                End If

                'new TDS Return dtails
                StrSQL = "Select * From [TDS Return Details] Where AssesseeNo=" & StrOldAssesseeNo.ToString & " And AY >= '2014'"
                ' The reader is opened even when the check below finds existing rows; in that case
                ' it is closed unread.
                cmdTPItD = New OleDbCommand(StrSQL, cnTPForms)
                rstTPItD = cmdTPItD.ExecuteReader
                If dtblTDSReturnDetails.Select("AssesseeNo=" & StrAssesseeNo.ToString).Length = 0 Then
                    Do While rstTPItD.Read
                        drTDSReturnDetails = dtblTDSReturnDetails.NewRow
                        drTDSReturnDetails.Item("AssesseeNo") = StrAssesseeNo
                        ' FY is built as one less than AY, a dash, then AY's own text. For
                        ' example, an AY of "100" gives "99-100". A null AY gives "-1-".
                        drTDSReturnDetails.Item("FY") = CStr(Val(IIf(IsDBNull(rstTPItD.Item("AY")), "", rstTPItD.Item("AY")).ToString) - 1) & "-" & IIf(IsDBNull(rstTPItD.Item("AY")), "", rstTPItD.Item("AY")).ToString

                        drTDSReturnDetails.Item("TDSForm") = IIf(IsDBNull(rstTPItD.Item("TDSForm")), "", rstTPItD.Item("TDSForm")).ToString
                        drTDSReturnDetails.Item("Quarter") = IIf(IsDBNull(rstTPItD.Item("Quarter")), "", rstTPItD.Item("Quarter")).ToString
                        drTDSReturnDetails.Item("AckNo") = IIf(IsDBNull(rstTPItD.Item("AckNo")), "", rstTPItD.Item("AckNo")).ToString
                        ' The source stores the return status as a code, and the target stores the
                        ' label. Unknown codes are stored as "".
                        Select Case IIf(IsDBNull(rstTPItD.Item("ReturnStatus")), "", rstTPItD.Item("ReturnStatus")).ToString
                            Case "0"
                                drTDSReturnDetails.Item("ReturnStatus") = "Original Return Filed"
                            Case "1"
                                drTDSReturnDetails.Item("ReturnStatus") = "Return Pending"
                            Case "2"
                                drTDSReturnDetails.Item("ReturnStatus") = "Revised Return Filed"
                            Case Else
                                drTDSReturnDetails.Item("ReturnStatus") = ""
                        End Select
                        drTDSReturnDetails.Item("ReturnDate") = IIf(IsDBNull(rstTPItD.Item("ReturnDate")), "", rstTPItD.Item("ReturnDate")).ToString
                        drTDSReturnDetails.Item("ReceiptNo") = IIf(IsDBNull(rstTPItD.Item("ReceiptNo")), "", rstTPItD.Item("ReceiptNo")).ToString
                        drTDSReturnDetails.Item("CorrectionType") = IIf(IsDBNull(rstTPItD.Item("CorrectionType")), "", rstTPItD.Item("CorrectionType")).ToString
                        drTDSReturnDetails.Item("Remarks") = IIf(IsDBNull(rstTPItD.Item("Remarks")), "", rstTPItD.Item("Remarks")).ToString

                        dtblTDSReturnDetails.Rows.Add(drTDSReturnDetails)
                    Loop
                End If
                rstTPItD.Close()
                cmdTPItD = Nothing
                '***************************************************************
                StrSQL = "Select * From DeducteeDetails Where AssesseeNo=" & StrOldAssesseeNo.ToString
                cmdTPItD = New OleDbCommand(StrSQL, cnTPForms)
                rstTPItD = cmdTPItD.ExecuteReader
                ' All deductees for the old number are copied, but only if the target has none yet
                ' for the new number.
                If dtblDeduteeDetails.Select("AssesseeNo=" & StrAssesseeNo.ToString).Length = 0 Then
                    Do While rstTPItD.Read
                        drDeducteeDetails = dtblDeduteeDetails.NewRow
                        drDeducteeDetails.Item("AssesseeNo") = StrAssesseeNo
                        drDeducteeDetails.Item("DeducteeName") = IIf(IsDBNull(rstTPItD.Item("DeducteeName")), "", rstTPItD.Item("DeducteeName")).ToString.Trim
                        drDeducteeDetails.Item("PAN") = IIf(IsDBNull(rstTPItD.Item("PAN")), "", rstTPItD.Item("PAN")).ToString.Trim
                        drDeducteeDetails.Item("Address1") = IIf(IsDBNull(rstTPItD.Item("Address1")), "", rstTPItD.Item("Address1")).ToString
                        drDeducteeDetails.Item("Address2") = IIf(IsDBNull(rstTPItD.Item("Address2")), "", rstTPItD.Item("Address2")).ToString
                        drDeducteeDetails.Item("Address3") = IIf(IsDBNull(rstTPItD.Item("Address3")), "", rstTPItD.Item("Address3")).ToString
                        drDeducteeDetails.Item("FormNo") = IIf(IsDBNull(rstTPItD.Item("FormNo")), "", rstTPItD.Item("FormNo")).ToString
                        drDeducteeDetails.Item("Pin") = IIf(IsDBNull(rstTPItD.Item("Pin")), "", rstTPItD.Item("Pin")).ToString
                        ' The source ID column becomes DeducteeID. It holds the source's own
                        ' identifier, not a target key.
                        drDeducteeDetails.Item("DeducteeID") = IIf(IsDBNull(rstTPItD.Item("ID")), "", rstTPItD.Item("ID")).ToString
                        drDeducteeDetails.Item("Status") = IIf(IsDBNull(rstTPItD.Item("Status")), "", rstTPItD.Item("Status")).ToString
                        ' Older source databases may lack the later deductee columns. The reader's
                        ' schema is checked for each column, and absent columns are set to ""
                        ' (PANVerified to 0) so the target never gets nulls.
                        If rstTPItD.GetSchemaTable().Select("ColumnName='Sex'").Length > 0 Then
                            drDeducteeDetails.Item("Sex") = IIf(IsDBNull(rstTPItD.Item("Sex")), "", rstTPItD.Item("Sex")).ToString
                        Else
                            drDeducteeDetails.Item("Sex") = ""
                        End If
                        If rstTPItD.GetSchemaTable().Select("ColumnName='DOB'").Length > 0 Then
                            drDeducteeDetails.Item("DOB") = IIf(IsDBNull(rstTPItD.Item("DOB")), "", rstTPItD.Item("DOB")).ToString
                        Else
                            drDeducteeDetails.Item("DOB") = ""
                        End If
                        If rstTPItD.GetSchemaTable().Select("ColumnName='Designation'").Length > 0 Then
                            drDeducteeDetails.Item("Designation") = IIf(IsDBNull(rstTPItD.Item("Designation")), "", rstTPItD.Item("Designation")).ToString
                        Else
                            drDeducteeDetails.Item("Designation") = ""
                        End If
                        If rstTPItD.GetSchemaTable().Select("ColumnName='JoiningDate'").Length > 0 Then
                            drDeducteeDetails.Item("JoiningDate") = IIf(IsDBNull(rstTPItD.Item("JoiningDate")), "", rstTPItD.Item("JoiningDate")).ToString
                        Else
                            drDeducteeDetails.Item("JoiningDate") = ""
                        End If
                        If rstTPItD.GetSchemaTable().Select("ColumnName='LeavingDate'").Length > 0 Then
                            drDeducteeDetails.Item("LeavingDate") = IIf(IsDBNull(rstTPItD.Item("LeavingDate")), "", rstTPItD.Item("LeavingDate")).ToString
                        Else
                            drDeducteeDetails.Item("LeavingDate") = ""
                        End If
                        If rstTPItD.GetSchemaTable().Select("ColumnName='Branch'").Length > 0 Then
                            drDeducteeDetails.Item("Branch") = IIf(IsDBNull(rstTPItD.Item("Branch")), "", rstTPItD.Item("Branch")).ToString
                        Else
                            drDeducteeDetails.Item("Branch") = ""
                        End If
                        If rstTPItD.GetSchemaTable().Select("ColumnName='ResStatus'").Length > 0 Then
                            drDeducteeDetails.Item("ResStatus") = IIf(IsDBNull(rstTPItD.Item("ResStatus")), "", rstTPItD.Item("ResStatus")).ToString
                        Else
                            drDeducteeDetails.Item("ResStatus") = ""
                        End If
                        If rstTPItD.GetSchemaTable().Select("ColumnName='PANVerified'").Length > 0 Then
                            ' PANVerified is stored as a number, so a blank or non-numeric value
                            ' becomes 0.
                            drDeducteeDetails.Item("PANVerified") = Val(IIf(IsDBNull(rstTPItD.Item("PANVerified")), "", rstTPItD.Item("PANVerified")).ToString)
                        Else
                            drDeducteeDetails.Item("PANVerified") = 0
                        End If
                        dtblDeduteeDetails.Rows.Add(drDeducteeDetails)
                    Loop
                End If
                rstTPItD.Close()
                cmdTPItD = Nothing
            End If
        Next

        ' Saves the second-pass changes to existing assessee rows, then the new bank, authority,
        ' return and deductee rows. If an error stops the import earlier, the assessees already
        ' saved above remain in the target.
        Connect.UpdateDataSet(StrSQL, dtblAssesseeInfo)
        Connect.UpdateDataSet(StrSQL, dtblBank)
        Connect.UpdateDataSet(StrSQL, dtblTDSAuthority)
        Connect.UpdateDataSet(StrSQL, dtblTDSReturnDetails)
        Connect.UpdateDataSet(StrSQL, dtblDeduteeDetails)
        MsgBox("Data Imported Successfully")
        ' Refreshes the index form so the imported assessees appear there.
        frmAssesseeIndex.LoadGroup()
' Reached on success, after the empty-path check, and after any error. Errors are ignored here so
' that the reader, which is still Nothing on an early exit, and connections that were never opened
' do not stop the cleanup.
Exit_Err_Handler:
        On Error Resume Next
        If rstTPItD IsNot Nothing Then rstTPItD.Close()
        cnAssessee.Close()
        cnTPForms.Close()
        cnTPAdmin.Close()
        Exit Sub
' Shows the method name and the error text, then resumes into the cleanup so the connections are
' always closed.
Err_Handler:
        MsgBox("frmImportAssessee - btnImportData_Click : " & vbCrLf & Err.Description)
        Resume Exit_Err_Handler
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each button shows btnImage.Image while the mouse is over it, and its MouseLeave handler
    ''' restores btnImage.BackgroundImage.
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

End Class
