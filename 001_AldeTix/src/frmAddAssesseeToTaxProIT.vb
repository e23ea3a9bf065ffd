' Lists the assessees of the TDS database in a grid and copies the ticked ones into the
' AssesseeInfo table of a TaxProIT database on the same server. On load the grid is filled from
' TDS_AssesseeInfo. The button runs AddAssesseeToTaxProIT, which confirms through master that
' TaxProIT exists. It then loads the IT assessees, TDS assessees and TDS authority rows into
' memory and builds an IT row for each ticked grid row whose PAN is not already there. All new
' rows are written in one adapter update. It uses the shared strRegConnectionString, the
' connection cnTPTDS and GetTable.
Imports System.Data.SqlClient
Public Class frmAddAssesseeToTaxProIT
    Private Sub frmAddAssesseeToTaxProIT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadAssessee()
    End Sub
    Private Sub LoadAssessee()
        On Error GoTo L1
        Dim strQry As String
        Dim dtTable As DataTable

        ' The literal 0 fills the grid's second column, which AddAssesseeToTaxProIT reads back at
        ' index 1 as the tick value; it also reads column 0 as the assessee number and column 3 as
        ' the PAN, so this column order must not change.
        strQry = "Select AssesseeNo,0,Assessee_Name,PAN,TAN From TDS_AssesseeInfo"
        dtTable = GetTable(strQry)
        sprAssessee_Sheet1.DataSource = dtTable

L0:
        Exit Sub
L1:
        MsgBox("Error at frmAddAssesseeToTaxProIT-LoadAssessee : " & Err.Description)
        ' After the message, Resume L0 clears the error and leaves the grid unchanged.
        Resume L0
    End Sub

    Private Sub AddAssesseeToTaxProIT()
        Dim AlreadyPresent As Boolean
        On Error GoTo L1
        ' Both connection strings are made by replacing the text "TaxProTDS" in the registered
        ' string; if that text is absent, both point at the same database as the original.
        Dim strCnString As String = strRegConnectionString.Replace("TaxProTDS", "TaxProIT")
        Dim strCnString_Master As String = strRegConnectionString.Replace("TaxProTDS", "master")
        Dim cnMaster As New SqlClient.SqlConnection(strCnString_Master)
        cnMaster.Open()
        Dim cmd1 As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim strqry1 As String = "select * from sys.databases where name='TaxProIT'"
        cmd1 = New SqlClient.SqlCommand(strqry1, cnMaster)
        Dim rowcnt As SqlClient.SqlDataReader
        rowcnt = cmd1.ExecuteReader
        ' When no TaxProIT database exists, the routine leaves through L0 with no message and no
        ' grid change.
        If rowcnt.HasRows = False Then
            rowcnt.Close()
            cmd1 = Nothing
            GoTo L0
        End If
        rowcnt.Close()
        cmd1 = Nothing
        Dim cnTPIT As New SqlClient.SqlConnection(strCnString)
        cnTPIT.Open()
        Dim daTPIT As New SqlClient.SqlDataAdapter
        Dim dsTPIT As New DataSet
        Dim dtTPIT As New DataTable
        Dim strQry As String
        strQry = "Select * From AssesseeInfo"
        daTPIT = New SqlClient.SqlDataAdapter(strQry, cnTPIT)
        daTPIT.Fill(dsTPIT, "ITAssesseeInfo")
        dtTPIT = dsTPIT.Tables("ITAssesseeInfo")
        ' Marking the loaded rows unchanged means the later Update inserts only the rows added in
        ' the loop.
        dtTPIT.AcceptChanges()

        Dim daTDS As New SqlClient.SqlDataAdapter
        Dim dsTDS As New DataSet
        Dim dtTDS As New DataTable
        strQry = "Select * From TDS_AssesseeInfo"
        daTDS = New SqlClient.SqlDataAdapter(strQry, cnTPTDS)
        daTDS.Fill(dsTDS, "TDSAssesseeInfo")
        dtTDS = dsTDS.Tables("TDSAssesseeInfo")

        Dim daTdsAuth As New SqlClient.SqlDataAdapter
        Dim dsTdsAuth As New DataSet
        Dim dtTdsAuth As New DataTable
        strQry = "Select * From TDS_TDSAuthority"
        daTdsAuth = New SqlClient.SqlDataAdapter(strQry, cnTPTDS)
        daTdsAuth.Fill(dsTdsAuth, "TDSAuthority")
        dtTdsAuth = dsTdsAuth.Tables("TDSAuthority")

        Dim drs() As DataRow
        Dim dr As DataRow
        Dim lngAssesseeNo As Integer, strPan As String
        For lngRowCnt As Integer = 0 To (sprAssessee_Sheet1.NonEmptyRowCount - 1)
            ' Only rows whose tick column holds 1 are processed, up to NonEmptyRowCount rows.
            If sprAssessee_Sheet1.Cells(lngRowCnt, 1).Value = 1 Then
                AlreadyPresent = False
                lngAssesseeNo = Val(sprAssessee_Sheet1.Cells(lngRowCnt, 0).Value)
                strPan = sprAssessee_Sheet1.Cells(lngRowCnt, 3).Text
                ' The duplicate check runs only for a PAN of exactly 10 characters; any other PAN
                ' is added without it. dtTPIT also holds rows added earlier in this loop, so two
                ' ticked rows with the same 10-character PAN yield one insert.
                If Len(strPan) = 10 Then
                    drs = dtTPIT.Select("PAN='" & strPan.Replace("'", "''") & "'")
                    If drs.Length > 0 Then
                        AlreadyPresent = True
                    End If
                End If
                If AlreadyPresent = True Then
                    sprAssessee_Sheet1.Rows(lngRowCnt).BackColor = lblAlreadyPresent.BackColor
                Else
                    ' The first TDS row with this AssesseeNo is used; if none matches, indexing
                    ' (0) raises an error, control goes to L1, and nothing is saved because Update
                    ' has not run.
                    dr = dtTDS.Select("AssesseeNo=" & lngAssesseeNo.ToString & "")(0)
                    Dim newDr As DataRow
                    newDr = dtTPIT.NewRow()
                    newDr("Name_Prefix") = dr("Name_Prefix").ToString
                    newDr("FirstName") = dr("FirstName").ToString
                    newDr("MiddleName") = dr("MiddleName").ToString
                    newDr("LastName") = dr("LastName").ToString
                    newDr("AssesseeName") = dr("Assessee_Name").ToString
                    newDr("FatherName") = dr("Father_Name").ToString
                    newDr("PAN") = dr("PAN").ToString
                    newDr("TAN") = dr("TAN").ToString
                    newDr("OfficeName") = dr("Office_Name").ToString
                    newDr("DOB") = dr("Date_of_Birth").ToString
                    newDr("Sex") = dr("Sex").ToString
                    newDr("ResidentialStatus") = dr("Residential_Status").ToString
                    newDr("PAFlat") = dr("Address1").ToString
                    newDr("PAPremises") = dr("Address2").ToString
                    newDr("PARoad") = dr("Address3").ToString
                    newDr("PAArea") = dr("Address4").ToString
                    newDr("PATown") = dr("City").ToString
                    newDr("PADistrict") = dr("District").ToString
                    newDr("PAState") = dr("State").ToString
                    newDr("PAPin") = dr("PIN").ToString
                    newDr("PASTDCode") = dr("STDCode").ToString
                    newDr("PAPhone") = dr("Phone").ToString
                    newDr("PAMobileNo") = dr("MobileNo").ToString
                    newDr("PAFax") = dr("Fax").ToString
                    ' The TDS record has a single address, so it fills the PA fields and the RA
                    ' fields stay empty.
                    newDr("RAFlat") = ""
                    newDr("RAPremises") = ""
                    newDr("RARoad") = ""
                    newDr("RAArea") = ""
                    newDr("RATown") = ""
                    newDr("RADistrict") = ""
                    newDr("RAState") = ""
                    newDr("RAPin") = ""
                    newDr("RASTDCode") = ""
                    newDr("RAPhone") = ""
                    newDr("RAMobile") = ""
                    newDr("RAFax") = ""
                    newDr("eFileMail") = dr("eMail").ToString
                    newDr("eMail2") = dr("Email2").ToString
                    newDr("Assessee_Group") = dr("Assessee_Group").ToString
                    newDr("eFilePwd") = dr("ITEfilingPassword").ToString
                    ' File_No is copied as its raw value rather than through ToString, so a DBNull
                    ' stays DBNull.
                    newDr("File_No") = dr("File_No")
                    newDr("Ward") = dr("Ward").ToString
                    newDr("status") = dr("Status").ToString

                    Dim drTDSAuth As DataRow
                    Dim drs1() As DataRow
                    drs1 = dtTdsAuth.Select("AssesseeNo=" & lngAssesseeNo.ToString)
                    ' When an authority row exists, its first match fills the Auth fields;
                    ' otherwise they are left empty.
                    If drs1.Length > 0 Then
                        drTDSAuth = dtTdsAuth.Select("AssesseeNo=" & lngAssesseeNo.ToString)(0)
                        newDr("AuthName") = drTDSAuth("PRName").ToString
                        newDr("AuthFName") = drTDSAuth("PRFatherName").ToString
                        newDr("AuthPAN") = drTDSAuth("PRPAN").ToString
                        newDr("AuthDOB") = drTDSAuth("PRDOB").ToString
                        newDr("AuthMail") = drTDSAuth("PREmailID").ToString
                        newDr("AuthCap") = drTDSAuth("PRDesignation").ToString
                        ' STD code and phone are joined with a space, e.g. "033" and "2345678"
                        ' give "033 2345678".
                        newDr("AuthPhone") = drTDSAuth("PRSTD").ToString & " " & drTDSAuth("PRPhone").ToString
                    Else
                        newDr("AuthName") = ""
                        newDr("AuthFName") = ""
                        newDr("AuthPAN") = ""
                        newDr("AuthDOB") = ""
                        newDr("AuthMail") = ""
                        newDr("AuthCap") = ""
                        newDr("AuthPhone") = ""
                    End If
                    ' Fixed defaults for fields the TDS record does not carry.
                    newDr("EnableStatus") = 1
                    newDr("EmpCat") = 0
                    newDr("TrustReg") = ""
                    newDr("RegDate") = ""
                    newDr("AssesseeLock") = ""
                    newDr("RepName") = ""
                    newDr("RepAdd") = ""
                    newDr("RepPAN") = ""
                    dtTPIT.Rows.Add(newDr)

                    ' Added rows take the colour of lblAdded, skipped ones that of
                    ' lblAlreadyPresent, so the grid shows each row's outcome.
                    sprAssessee_Sheet1.Rows(lngRowCnt).BackColor = Me.lblAdded.BackColor

                End If
            End If
        Next
        Dim cmdBuilder As New SqlCommandBuilder
        ' The builder derives the INSERT command from the adapter's SELECT, and Update then sends
        ' one insert per added row.
        cmdBuilder = New SqlCommandBuilder(daTPIT)
        daTPIT.Update(dtTPIT)

L0:
        ' After the early exit from the database check, cnTPIT is Nothing, which is why each
        ' connection is tested before Dispose.
        If cnMaster IsNot Nothing Then cnMaster.Dispose()
        If cnTPIT IsNot Nothing Then cnTPIT.Dispose()
        Exit Sub
L1:
        ' Row colours set before an error stay in the grid even though Update did not run.
        MsgBox("Error at frmAddAssesseeToTaxProIT : AddAssesseeToTaxProIT" & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub

    Private Sub btnAddAssesseeToTaxProIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAssesseeToTaxProIT.Click
        AddAssesseeToTaxProIT()
    End Sub
End Class
