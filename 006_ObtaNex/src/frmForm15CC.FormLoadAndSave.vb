' Fills a Form 15CC entry screen from the assessee master record and stores the screen's header
' fields and remittance grid in two tables, TDS_Form15CC and TDS_Form15CCDetails. The tables live
' on SQL Server or on MySQL, as chosen by blnIsMySql. Loading sets the return type, which raises
' its change handler to clear the fields, ensure the tables exist and reload saved data; then it
' reads the assessee's PAN, name and address. Saving runs the header step and then the detail
' step. Each step ensures its table exists, replaces the rows for the assessee, year and quarter,
' and sets the shared blnSaveFailed flag on error, so the click handler can decide whether to
' report success.
Imports System.Data.SqlClient

Partial Public Class frmForm15CC
    Inherits System.Windows.Forms.Form

    ' Set by the save handlers when a save step stops on an error.
    Private blnSaveFailed As Boolean

    ''' <summary>
    ''' Applies the index form's colour to this form and, unless themes are off, its button image to
    ''' the form, both panels and the close button. It then shows the year chosen on the index form.
    ''' </summary>
    Private Sub frmForm15CC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = Me.MdiParent
        Me.BackColor = frmAssesseeIndex.BackColor
        If blnNoTheme = False Then
            Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            Me.BackgroundImageLayout = ImageLayout.Stretch
            Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            Panel1.BackgroundImageLayout = ImageLayout.Stretch
            Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            Panel2.BackgroundImageLayout = ImageLayout.Stretch
            btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        End If
        lblFY.Text = frmAssesseeIndex.cboFY.Text

        ' Setting the index raises SelectedIndexChanged whenever it differs from the current one,
        ' so the handler at the end of this file clears the fields and loads saved data before the
        ' assessee record below is read. Where a record is found, its values are the ones left in
        ' the PAN, name and address boxes.
        cboReturnType.SelectedIndex = 0

        Me.Text = Me.Text & "- " & strAssesseeName

        Call CheckDatabaseConnection()

        Dim strSql As String
        ' Val turns the label text into a number by taking the leading digits and giving 0 when
        ' there are none, so "12abc" queries AssesseeNo = 12 and blank text queries 0.
        strSql = "Select * From TDS_AssesseeInfo Where AssesseeNo =" & Val(lblAssesseeNo.Text)
        ' Both branches read the same columns the same way and differ only in the reader type; a
        ' change to one must be copied to the other.
        If blnIsMySql = False Then
            Dim myReader As SqlDataReader
            myReader = GetReader(strSql)
            ' Only the first row returned is used; when no row matches, the controls filled below
            ' keep the values they had.
            If myReader.Read Then
                ' A database null becomes an empty string. IIf evaluates both arguments, which
                ' does no harm here because reading a null column through Item returns DBNull
                ' rather than raising.
                txtPAN.Text = IIf(IsDBNull(myReader.Item("PAN")) = True, "", myReader.Item("PAN"))
                txtEmployerName.Text = IIf(IsDBNull(myReader.Item("Assessee_Name")) = True, "", myReader.Item("Assessee_Name"))
                ' Each of the four address lines is cut to its first 25 characters: a 32-character
                ' line keeps characters 1 to 25 and drops the last 7, and shorter lines are copied
                ' whole.
                If IIf(IsDBNull(myReader.Item("Address1")) = True, "", myReader.Item("Address1")).ToString.Length > 25 Then
                    txtflat.Text = IIf(IsDBNull(myReader.Item("Address1")) = True, "", myReader.Item("Address1")).ToString.Substring(0, 25)
                Else
                    txtflat.Text = IIf(IsDBNull(myReader.Item("Address1")) = True, "", myReader.Item("Address1")).ToString
                End If
                If IIf(IsDBNull(myReader.Item("Address2")) = True, "", myReader.Item("Address2")).ToString.Length > 25 Then
                    txtPremise.Text = IIf(IsDBNull(myReader.Item("Address2")) = True, "", myReader.Item("Address2")).ToString.Substring(0, 25)
                Else
                    txtPremise.Text = IIf(IsDBNull(myReader.Item("Address2")) = True, "", myReader.Item("Address2")).ToString
                End If
                If IIf(IsDBNull(myReader.Item("Address3")) = True, "", myReader.Item("Address3")).ToString.Length > 25 Then
                    txtRoad.Text = IIf(IsDBNull(myReader.Item("Address3")) = True, "", myReader.Item("Address3")).ToString.Substring(0, 25)
                Else
                    txtRoad.Text = IIf(IsDBNull(myReader.Item("Address3")) = True, "", myReader.Item("Address3")).ToString
                End If
                If IIf(IsDBNull(myReader.Item("Address4")) = True, "", myReader.Item("Address4")).ToString.Length > 25 Then
                    txtArea.Text = IIf(IsDBNull(myReader.Item("Address4")) = True, "", myReader.Item("Address4")).ToString.Substring(0, 25)
                Else
                    txtArea.Text = IIf(IsDBNull(myReader.Item("Address4")) = True, "", myReader.Item("Address4")).ToString
                End If
                txtCity.Text = IIf(IsDBNull(myReader.Item("City")) = True, "", myReader.Item("City"))
                ' A blank or null state clears the selection. The stored name UTTARANCHAL is shown
                ' as UTTARAKHAND, and any other value is put into the box text as stored.
                If IIf(IsDBNull(myReader.Item("State")) = True, "", myReader.Item("State")) <> "" Then
                    If IIf(IsDBNull(myReader.Item("State")) = True, "", myReader.Item("State")) = "UTTARANCHAL" Then
                        cboState.Text = "UTTARAKHAND"
                    Else
                        cboState.Text = IIf(IsDBNull(myReader.Item("State")) = True, "", myReader.Item("State"))
                    End If
                Else
                    cboState.SelectedIndex = -1
                End If
                txtpin.Text = IIf(IsDBNull(myReader.Item("PIN")) = True, "", myReader.Item("PIN"))
            End If
            myReader.Close()
        Else
            Dim mySqlReader As MySql.Data.MySqlClient.MySqlDataReader
            mySqlReader = GetReaderMysql(strSql)

            ' Same steps as the SQL Server branch above, through the MySQL reader.
            If mySqlReader.Read Then
                txtPAN.Text = IIf(IsDBNull(mySqlReader.Item("PAN")) = True, "", mySqlReader.Item("PAN"))
                txtEmployerName.Text = IIf(IsDBNull(mySqlReader.Item("Assessee_Name")) = True, "", mySqlReader.Item("Assessee_Name"))
                If IIf(IsDBNull(mySqlReader.Item("Address1")) = True, "", mySqlReader.Item("Address1")).ToString.Length > 25 Then
                    txtflat.Text = IIf(IsDBNull(mySqlReader.Item("Address1")) = True, "", mySqlReader.Item("Address1")).ToString.Substring(0, 25)
                Else
                    txtflat.Text = IIf(IsDBNull(mySqlReader.Item("Address1")) = True, "", mySqlReader.Item("Address1")).ToString
                End If
                If IIf(IsDBNull(mySqlReader.Item("Address2")) = True, "", mySqlReader.Item("Address2")).ToString.Length > 25 Then
                    txtPremise.Text = IIf(IsDBNull(mySqlReader.Item("Address2")) = True, "", mySqlReader.Item("Address2")).ToString.Substring(0, 25)
                Else
                    txtPremise.Text = IIf(IsDBNull(mySqlReader.Item("Address2")) = True, "", mySqlReader.Item("Address2")).ToString
                End If
                If IIf(IsDBNull(mySqlReader.Item("Address3")) = True, "", mySqlReader.Item("Address3")).ToString.Length > 25 Then
                    txtRoad.Text = IIf(IsDBNull(mySqlReader.Item("Address3")) = True, "", mySqlReader.Item("Address3")).ToString.Substring(0, 25)
                Else
                    txtRoad.Text = IIf(IsDBNull(mySqlReader.Item("Address3")) = True, "", mySqlReader.Item("Address3")).ToString
                End If
                If IIf(IsDBNull(mySqlReader.Item("Address4")) = True, "", mySqlReader.Item("Address4")).ToString.Length > 25 Then
                    txtArea.Text = IIf(IsDBNull(mySqlReader.Item("Address4")) = True, "", mySqlReader.Item("Address4")).ToString.Substring(0, 25)
                Else
                    txtArea.Text = IIf(IsDBNull(mySqlReader.Item("Address4")) = True, "", mySqlReader.Item("Address4")).ToString
                End If
                txtCity.Text = IIf(IsDBNull(mySqlReader.Item("City")) = True, "", mySqlReader.Item("City"))
                If IIf(IsDBNull(mySqlReader.Item("State")) = True, "", mySqlReader.Item("State")) <> "" Then
                    If IIf(IsDBNull(mySqlReader.Item("State")) = True, "", mySqlReader.Item("State")) = "UTTARANCHAL" Then
                        cboState.Text = "UTTARAKHAND"
                    Else
                        cboState.Text = IIf(IsDBNull(mySqlReader.Item("State")) = True, "", mySqlReader.Item("State"))
                    End If
                Else
                    cboState.SelectedIndex = -1
                End If
                txtpin.Text = IIf(IsDBNull(mySqlReader.Item("PIN")) = True, "", mySqlReader.Item("PIN"))
            End If
            mySqlReader.Close()
        End If

    End Sub

    ''' <summary>
    ''' Disables the button while both save steps run. The detail step runs even after the header
    ''' step has failed, because the flag is only checked at the end. The button is re-enabled in
    ''' either case, and the success message appears only when neither step set the flag.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        blnSaveFailed = False
        SaveForm15CC()
        SaveForm15CCDetails()

        btnSave.Enabled = True
        If blnSaveFailed = False Then MsgBox("Data Saved Successfully")
    End Sub

    Public Sub SaveForm15CC()
        On Error GoTo L1
        Dim strSql As String
        Dim DT As New DataTable
        Dim DR As DataRow
        Dim i As Boolean = False
        Call CheckDatabaseConnection()
        checkForm15CCTable()


        ' Every header row for this assessee, year and quarter is deleted before the new one is
        ' built, so each save writes one header row for that key. Single quotes in the year and
        ' quarter are doubled to keep them inside the SQL literals.
        strSql = "delete From TDS_Form15CC Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY = '" & lblFY.Text.Replace("'", "''") & "' And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "'"
        RunSql(strSql)

        ' Run after the delete, this select finds no rows and gives DT just the column layout; the
        ' same text is handed to UpdateDataSet with the filled table.
        strSql = "Select * From TDS_Form15CC Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY = '" & lblFY.Text.Replace("'", "''") & "' And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "'"
        DT = GetTable(strSql)

        ' The column names set below must match those created by checkForm15CCTable, or an Item
        ' assignment raises an error and control jumps to L1.
        DR = DT.NewRow
        DR.Item("AssesseeNo") = lnAssesseeNo
        DR.Item("FY") = lblFY.Text
        DR.Item("Quarter") = cboQuarter.Text

        DR.Item("dealerName") = txtEmployerName.Text
        DR.Item("PAN") = txtPAN.Text
        DR.Item("Flat") = txtflat.Text
        DR.Item("Premise") = txtPremise.Text
        DR.Item("Road") = txtRoad.Text
        DR.Item("Area") = txtArea.Text
        DR.Item("Town") = txtCity.Text
        DR.Item("State") = cboState.Text
        DR.Item("Country") = cboCountry.Text
        DR.Item("Pincode") = txtpin.Text
        DR.Item("VName") = txtVerifiedName.Text
        DR.Item("VPAN") = txtVerificationPAN.Text
        DR.Item("VfaterInfo") = txtFatherinfo.Text
        DR.Item("DName") = txtDeclarationName.Text
        DR.Item("Designation") = txtDesignation.Text
        DR.Item("Place") = txtPlace.Text
        DR.Item("Date") = txtDate.Text

        DT.Rows.Add(DR)
        ' A False result from UpdateDataSet marks the save failed without a message here; errors
        ' raised by any earlier line jump to L1 instead.
        If UpdateDataSet(strSql, DT) = False Then blnSaveFailed = True

L0:
        Exit Sub
' Sets the flag, shows the error text and resumes at L0, which leaves the method. Control then
' returns to the click handler, which still runs the detail save.
L1:
        blnSaveFailed = True
        MsgBox("Error at frmForm26QB : SaveForm26QB " & vbCrLf & Err.Description, vbInformation)
        Resume L0

    End Sub
    ''' <summary>
    ''' Makes sure the header table exists, creating it when absent. On SQL Server the existence
    ''' check is a lookup in sys.Tables by name, while MySQL relies on CREATE TABLE IF NOT EXISTS.
    ''' </summary>
    Public Sub checkForm15CCTable()
        On Error GoTo L1
        Dim Sel As String
        Dim tblName As String

        tblName = "TDS_Form15CC"
        If blnIsMySql = False Then
            Sel = "Select * from sys.Tables where name ='" & tblName & "'"
            Dim myreader As SqlDataReader
            myreader = GetReader(Sel)
            ' A returned row means the table exists, so the reader is closed and nothing is
            ' created.
            If myreader.HasRows = True Then
                myreader.Close()
                Exit Sub
            End If
            myreader.Close()

            ' The column set must stay in step with the MySQL statement below and with the fields
            ' SaveForm15CC writes. The wide text columns are nvarchar(max) here but nvarchar(500)
            ' in MySQL.
            Sel = "CREATE TABLE [dbo].[TDS_Form15CC](" & vbCrLf & vbTab & "[AssesseeNo] [bigint] NOT NULL," & vbCrLf & vbTab & "[FY] [nvarchar](20) NULL," & vbCrLf & vbTab & "[Quarter] [nvarchar](10) NULL," & vbCrLf & vbTab & "[dealerName] [nvarchar](max) NULL," & vbCrLf & vbTab & "[PAN] [nvarchar](50) NULL," & vbCrLf & vbTab & "[Flat] [nvarchar](50) NULL," & vbCrLf & vbTab & "[Road] [nvarchar](50) NULL," & vbCrLf & vbTab & "[Area] [nvarchar](50) NULL," & vbCrLf & vbTab & "[Town] [nvarchar](50) NULL," & vbCrLf & vbTab & "[State] [nvarchar](50) NULL," & vbCrLf & vbTab & "[Country] [nvarchar](50) NULL," & vbCrLf & vbTab & "[Pincode] [nvarchar](10) NULL," & vbCrLf & vbTab & "[VName] [nvarchar](50) NULL," & vbCrLf & vbTab & "[VPAN] [nvarchar](max) NULL," & vbCrLf & vbTab & "[VfaterInfo] [nvarchar](50) NULL," & vbCrLf & vbTab & "[DName] [nvarchar](max) NULL," & vbCrLf _
                & vbTab & "[Designation] [nvarchar](50) NULL," & vbCrLf & vbTab & "[Place] [nvarchar](50) NULL," & vbCrLf & vbTab & "[Date] [nvarchar](50) NULL," & vbCrLf & vbTab & "[Premise] [nvarchar](100) NULL" & vbCrLf & ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
            RunSql(Sel)
            myreader.Close()
        Else
            Sel = "CREATE TABLE IF NOT EXISTS TDS_Form15CC(" & vbCrLf & vbTab & "AssesseeNo bigint NOT NULL," & vbCrLf & vbTab & "FY nvarchar(20) NULL," & vbCrLf & vbTab & "Quarter nvarchar(10) NULL," & vbCrLf & vbTab & "dealerName nvarchar(500) NULL," & vbCrLf & vbTab & "PAN nvarchar(50) NULL," & vbCrLf & vbTab & "Flat nvarchar(50) NULL," & vbCrLf & vbTab & "Road nvarchar(50) NULL," & vbCrLf & vbTab & "Area nvarchar(50) NULL," & vbCrLf & vbTab & "Town nvarchar(50) NULL," & vbCrLf & vbTab & "State nvarchar(50) NULL," & vbCrLf & vbTab & "Country nvarchar(50) NULL," & vbCrLf & vbTab & "Pincode nvarchar(10) NULL," & vbCrLf & vbTab & "VName nvarchar(50) NULL," & vbCrLf & vbTab & "VPAN nvarchar(500) NULL," & vbCrLf & vbTab & "VfaterInfo nvarchar(50) NULL," & vbCrLf _
                & vbTab & "DName nvarchar(500) NULL," & vbCrLf & vbTab & "Designation nvarchar(50) NULL," & vbCrLf & vbTab & "Place nvarchar(50) NULL," & vbCrLf & vbTab & "Date nvarchar(50) NULL," & vbCrLf & vbTab & "Premise nvarchar(100) NULL" & vbCrLf & ")"
            RunSql(Sel)
        End If

L0:
        Exit Sub
' A failure here is reported but does not set blnSaveFailed; a missing table then surfaces as an
' error in the save step that follows.
L1:
        MsgBox("Error at frmForm26QB : checkForm26QBTable " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub
    ''' <summary>
    ''' Writes one detail row per grid row for the assessee, year and quarter, replacing what was
    ''' stored before.
    ''' </summary>
    Public Sub SaveForm15CCDetails()
        On Error GoTo L1
        Dim strSql As String
        Dim DT As New DataTable
        Dim DR As DataRow
        Dim i As Boolean = False
        Call CheckDatabaseConnection()
        checkForm15CCDetailsTable()

        strSql = "Select * From TDS_Form15CCDetails Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY ='" & lblFY.Text.Replace("'", "''") & "' And Quarter='" & cboQuarter.Text.Replace("'", "''") & "' "


        ' DT takes its columns from this select; the rows built below are added to it as new rows.
        DT = GetTable(strSql)
        ' NonEmptyRowCount minus one is the last row index, so 3 filled rows loop over rows 0 to
        ' 2. An empty grid gives -1 and the loop does not run, but the delete below still clears
        ' the stored rows, so nothing remains for that key.
        Dim lnCtr As Integer = Me.sprChallan_Sheet1.NonEmptyRowCount() - 1

        For lnRow As Integer = 0 To lnCtr

            DR = DT.NewRow
            DR.Item("AssesseeNo") = lnAssesseeNo.ToString()
            DR.Item("FY") = lblFY.Text
            DR.Item("Quarter") = cboQuarter.Text

            ' Grid columns 0 to 9 map to these fields in this order, so moving a grid column means
            ' changing its index here. Cell text is stored as entered, including in the Amount
            ' column, which is numeric in the table.
            DR.Item("RemitterName") = sprChallan_Sheet1.Cells(lnRow, 0).Text
            DR.Item("PanOption") = sprChallan_Sheet1.Cells(lnRow, 1).Text
            DR.Item("RemitterPAN") = sprChallan_Sheet1.Cells(lnRow, 2).Text
            DR.Item("RemitteeName") = sprChallan_Sheet1.Cells(lnRow, 3).Text
            DR.Item("RemitteePAN") = sprChallan_Sheet1.Cells(lnRow, 4).Text
            DR.Item("Amount") = sprChallan_Sheet1.Cells(lnRow, 5).Text
            DR.Item("Date") = sprChallan_Sheet1.Cells(lnRow, 6).Text
            DR.Item("Country") = sprChallan_Sheet1.Cells(lnRow, 7).Text
            DR.Item("Purpose") = sprChallan_Sheet1.Cells(lnRow, 8).Text
            DR.Item("AckNo") = sprChallan_Sheet1.Cells(lnRow, 9).Text
            DT.Rows.Add(DR)
        Next

        ' Old remittance rows for the year and quarter are removed only after the new ones are
        ' built. If building a row fails, the handler is reached with those rows still in place.
        RunSql("Delete From TDS_Form15CCDetails Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY ='" & lblFY.Text.Replace("'", "''") & "' And Quarter='" & cboQuarter.Text.Replace("'", "''") & "' ")
        If UpdateDataSet(strSql, DT) = False Then blnSaveFailed = True
L0:
        Exit Sub
L1:
        blnSaveFailed = True
        ' Resume L0 clears the error and leaves the method, so control returns to the click
        ' handler, which then shows no success message.
        MsgBox("Error at frmForm26QD : SaveForm26QDDetails " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub
    ''' <summary>
    ''' Same pattern as checkForm15CCTable for the detail table, with Amount stored as a
    ''' floating-point number and Date as text in both databases.
    ''' </summary>
    Public Sub checkForm15CCDetailsTable()
        On Error GoTo L1
        Call CheckDatabaseConnection()
        Dim Sel As String
        Dim tblName As String
        tblName = "TDS_Form15CCDetails"
        If blnIsMySql = False Then
            Sel = "Select * from sys.Tables where name ='" & tblName & "'"
            Dim myreader As SqlDataReader
            myreader = GetReader(Sel)
            If myreader.HasRows = True Then
                myreader.Close()
                Exit Sub
            End If
            myreader.Close()
            ' On SQL Server, FY here allows 10 characters, against 20 in the header table.
            Sel = "CREATE TABLE [dbo].[TDS_Form15CCDetails](" & vbCrLf & vbTab & "[AssesseeNo] [bigint] NOT NULL," & vbCrLf & vbTab & "[FY] [nvarchar](10) NULL," & vbCrLf & vbTab & "[Quarter] [nvarchar](10) NULL," & vbCrLf & vbTab & "[RemitterName] [nvarchar](max) NULL," & vbCrLf & vbTab & "[PanOption] [nvarchar](50) NULL," & vbCrLf & vbTab & "[RemitterPAN] [nvarchar](10) NULL," & vbCrLf & vbTab & "[RemitteeName] [nvarchar](max) NULL," & vbCrLf & vbTab & "[RemitteePAN] [nvarchar](10) NULL," & vbCrLf & vbTab & "[Amount] [float] NULL," & vbCrLf & vbTab & "[Date] [text] NULL," & vbCrLf & vbTab & "[Country] [nvarchar](50) NULL," & vbCrLf _
                        & vbTab & "[Purpose] [nvarchar](max) NULL," & vbCrLf & vbTab & "[AckNo] [nvarchar](100) NULL" & vbCrLf & ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
            RunSql(Sel)
        Else
            Sel = "CREATE TABLE IF NOT EXISTS TDS_Form15CCDetails(AssesseeNo bigint NOT NULL,FY nvarchar(10) NULL,Quarter nvarchar(10) NULL,RemitterName nvarchar(500) NULL,PanOption nvarchar(50) NULL,RemitterPAN nvarchar(10) NULL,RemitteeName nvarchar(500) NULL,RemitteePAN nvarchar(10) NULL,Amount Double NULL,Date text NULL,Country nvarchar(50) NULL,Purpose nvarchar(500) NULL,AckNo nvarchar(100) NULL)"
            RunSql(Sel)
        End If
L0:
        Exit Sub
L1:
        ' As with the header check, an error is shown but the save flag is left unchanged.
        MsgBox("Error at frmForm26QB: checkForm26QBDetailsTable " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub
    ''' <summary>
    ''' Runs on every change of return type, including the one set during load. It clears the fields
    ''' and ensures both tables exist before either load call runs, then loads the header and the
    ''' remittance rows.
    ''' </summary>
    Private Sub cboReturnType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReturnType.SelectedIndexChanged
        clearefield()
        checkForm15CCTable()
        checkForm15CCDetailsTable()
        LoadForm15CC()
        LoadForm26QDDetails()
    End Sub

End Class
