' Edits, stores and prints a letter of authority for the assessee and assessment year currently
' selected on frmAssesseeIndex. Load copies defaults from that form. It then overlays any row
' saved in TDS_LetterOfAuthority for the same assessee number and AY; checkLetterOfAuthorityTable
' creates that table on first use, for SQL Server or MySQL as blnIsMySql chooses. Save replaces
' that row. Preview and Print load a Crystal Reports file into the shared ReportToView, fill its
' text objects from the controls, and apply page margins stored under the key "LetterOfAuthority".
' blnMarginChange decides whether edited margins are written back before a preview or print.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmLetterOfAuthority

    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1
    End Sub

	
	''' <summary>
	''' Set by the margin boxes' TextChanged handlers and cleared at the end of Load, so it is True
	''' only when a margin was edited after the form opened. Preview and Print then store the new
	''' margins before building the report.
	''' </summary>
	Dim blnMarginChange As Boolean
	
	''' <summary>
	''' This is set by SaveLetterOfAuthority only when the row has been written.
	''' </summary>
	Dim blnSaved As Boolean
	
	''' <summary>
	''' Copies control values into text objects of ReportToView, so the report must already be
	''' loaded. Report field names differ from control names in places: cboPartnersDesg goes to
	''' txtPartnersDesig and mskAY goes to txtAY1.
	''' </summary>
	Private Sub PopulateLOAPreview()
		On Error Resume Next
		
        SetCrText(ReportToView, "txtFileNo", txtFileNo.Text)
		SetCrText(ReportToView, "txtFormTitle", txtFormTitle.Text)
		SetCrText(ReportToView, "txtBefore", txtBefore.Text)
		SetCrText(ReportToView, "txtAY", txtAY.Text)
		SetCrText(ReportToView, "txtName", txtName.Text)
		SetCrText(ReportToView, "txtAddress", txtAddress.Text)
		SetCrText(ReportToView, "txtAssesseeName", txtAssesseeName.Text)
		SetCrText(ReportToView, "txtPartnersName", txtPartnersName.Text)
		SetCrText(ReportToView, "txtPartnersDesig", cboPartnersDesg.Text)
		SetCrText(ReportToView, "txtCompanyName", txtCompanyName.Text)
		SetCrText(ReportToView, "txtCompanyDesg", cboCompanyDesg.Text)
		SetCrText(ReportToView, "txtAY1", mskAY.Text)
		SetCrText(ReportToView, "txtPlace", txtPlace.Text)
		
        ' A date box that does not parse as a date is cleared on the form, and its report field is
        ' not set.
        If IsDate(txtDate.Text) Then
            SetCrText(ReportToView, "txtDate", txtDate.Text)
        Else
            txtDate.Text = ""
        End If
		
		
		SetCrText(ReportToView, "txtName1", txtName1.Text)
		SetCrText(ReportToView, "txtStatus", txtStatus.Text)
		SetCrText(ReportToView, "txtPartnersName1", txtPartnersName1.Text)
		SetCrText(ReportToView, "txtPartnersDesg1", cboPartnersDesg1.Text)
		SetCrText(ReportToView, "txtCompanyName1", txtCompanyName1.Text)
		SetCrText(ReportToView, "txtCompanyDesg1", cboCompanyDesg1.Text)
		SetCrText(ReportToView, "txtCompanyPlace", txtCompanyPlace.Text)
		
        If IsDate(txtCurrDate.Text) Then
            SetCrText(ReportToView, "txtCurrDate", txtCurrDate.Text)
        Else
            txtCurrDate.Text = ""
        End If
		
		
	End Sub
	
	''' <summary>
	''' Makes sure the storage table exists. Load, Save and LoadLetterOfAuthority all call it, so
	''' running it repeatedly must do nothing once the table is there. Errors are shown in a message
	''' box and not raised, so callers carry on afterwards.
	''' </summary>
	Private Sub checkLetterOfAuthorityTable()
		
		On Error GoTo L1
		
		Dim strSQL As String
		
		CheckDatabaseConnection()
		
        Dim strTable As String = "TDS_LetterOfAuthority"

        ' On SQL Server the table is looked up in sys.Tables and the method leaves early when it
        ' is found. The reader is closed on both paths before anything else runs on the
        ' connection.
        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & strTable & "'"

            Dim qry As SqlDataReader = Connect.GetReader(strSQL)

            If qry.HasRows Then
                qry.Close()
                Exit Sub
            End If

            qry.Close()

            ' The SQL Server column for the preamble is named Before, while the MySQL script names
            ' it Before2. Save and Load pick the column by blnIsMySql, so both scripts and both
            ' methods must change together. No key is declared; one row per AssesseeNo and AY is
            ' kept only by Save deleting first.
            strSQL = "CREATE TABLE [dbo].[" & strTable & "](" & _
                "[AssesseeNo] [bigint] NOT NULL," & _
                "[AY] [nvarchar](50) NULL," & _
                "[Before] [nvarchar](max) NULL," & _
                "[Name] [nvarchar](max) NULL," & _
                "[Address] [nvarchar](max) NULL," & _
                "[PartnersName] [nvarchar](max) NULL," & _
                "[PartnersDesg] [nvarchar](max) NULL," & _
                "[CompanyName] [nvarchar](max) NULL," & _
                "[CompanyDesg] [nvarchar](max) NULL," & _
                "[Place] [nvarchar](max) NULL," & _
                "[FormDate] [nvarchar](20) NULL," & _
                "[Status] [nvarchar](max) NULL," & _
                "[chkAcceptance] [bit] NULL," & _
                "[CompanyPlace] [nvarchar](max) NULL," & _
                "[CurrDate] [nvarchar](20) NULL" & _
                ") ON [PRIMARY]"

            Connect.RunSql(strSQL)
        Else
            ' IF NOT EXISTS makes this do nothing when the table is present, so MySQL needs no
            ' lookup. Text columns are capped at 500 characters here, against max on SQL Server.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTable & "(AssesseeNo bigint NOT NULL,AY nvarchar(50) NULL,Before2 nvarchar(500) NULL,Name nvarchar(500) NULL,Address nvarchar(500) NULL,PartnersName nvarchar(500) NULL,PartnersDesg nvarchar(500) NULL,CompanyName nvarchar(500) NULL,CompanyDesg nvarchar(500) NULL,Place nvarchar(500) NULL,FormDate nvarchar(20) NULL,Status nvarchar(500) NULL,chkAcceptance bit NULL,CompanyPlace nvarchar(500) NULL,CurrDate nvarchar(20) NULL)"

            Connect.RunSql(strSQL)
        End If

L0:
        Exit Sub
' Resume L0 clears the error state and leaves through the normal exit.
L1:
        MsgBox("Error at frmLetterOfAuthority: checkLetterOfAuthorityTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
		
	End Sub
	
	''' <summary>
	''' Writes the form as one row keyed by lblAssesseeNo and by lblAY, which Load sets. blnSaved
	''' starts False, so a failure at any step leaves it False for btnSave_Click.
	''' </summary>
	Private Sub SaveLetterOfAuthority()
		
		On Error GoTo L1
		
		Dim strSQL As String
		Dim objDataTable As New DataTable
		Dim objDataRow As DataRow
		Dim blnChecked As Boolean
		blnChecked = False
		blnSaved = False
		
		CheckDatabaseConnection()
		
		checkLetterOfAuthorityTable()
		
		' Saving replaces rather than updates. Any row for this assessee and AY is deleted first,
		' so there is at most one row per pair. Val gives 0 for a non-numeric assessee number.
		' The deleted row is read first, and put back when the new row is not saved.
		strSQL = "delete From TDS_LetterOfAuthority Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY='" & Replace(lblAY.Text, "'", "''") & "'"
		Dim dtOld As DataTable = Connect.GetTable(Replace(strSQL, "delete From", "Select * From"))
		Dim blnDeleted As Boolean = Connect.RunSql(strSQL)

        ' After the delete, this select returns no rows but still gives a table with the right
        ' columns. NewRow therefore matches the schema of whichever database is in use. The same
        ' SQL is passed to UpdateDataSet for writing the added row.
        strSQL = "Select * From TDS_LetterOfAuthority Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY='" & Replace(lblAY.Text, "'", "''") & "'"
        objDataTable = Connect.GetTable(strSQL)

        objDataRow = objDataTable.NewRow
		objDataRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
		' AY is stored as shown; the doubled quotes exist only inside the SQL text.
		objDataRow.Item("AY") = lblAY.Text
        If blnIsMySql = False Then
            objDataRow.Item("Before") = txtBefore.Text
        Else
            objDataRow.Item("Before2") = txtBefore.Text
        End If
		
		objDataRow.Item("Name") = txtName.Text
		objDataRow.Item("Address") = txtAddress.Text
		objDataRow.Item("PartnersName") = txtPartnersName.Text
		objDataRow.Item("PartnersDesg") = cboPartnersDesg.Text
		objDataRow.Item("CompanyName") = txtCompanyName.Text
		objDataRow.Item("CompanyDesg") = cboCompanyDesg.Text
		objDataRow.Item("Place") = txtPlace.Text
		' Dates are stored as the text in the boxes, dd/MM/yyyy from FillFromMaster unless edited,
		' in the 20-character FormDate and CurrDate columns.
		objDataRow.Item("FormDate") = txtDate.Text
		objDataRow.Item("Status") = txtStatus.Text
		If chkAcceptance.Checked = True Then
			objDataRow.Item("chkAcceptance") = True
		Else
			objDataRow.Item("chkAcceptance") = False
		End If
		objDataRow.Item("CompanyPlace") = txtCompanyPlace.Text
        objDataRow.Item("CurrDate") = txtCurrDate.Text

        objDataTable.Rows.Add(objDataRow)
        blnSaved = Connect.UpdateDataSet(strSQL, objDataTable)
        If Not blnSaved Then Connect.RestoreRows(strSQL, dtOld)

L0:
        Exit Sub
L1:
        MsgBox("Error at frmLetterOfAuthority : SaveLetterOfAuthority " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' The old row is put back only when the delete ran and reported success. An error before
        ' the delete leaves blnDeleted False and the table untouched.
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        Resume L0
		
	End Sub
	
	''' <summary>
	''' Overwrites the form fields with the saved row for the current assessee and AY; with no row,
	''' the defaults from Load and FillFromMaster stay. The Name column fills all three name boxes.
	''' The partner and company columns fill both the first fields and their 1-suffixed copies.
	''' </summary>
	Private Sub LoadLetterOfAuthority()
		
		On Error GoTo L1
		
		Dim strSQL As String
		Dim objDataTable As New DataTable
		
		CheckDatabaseConnection()
		
		checkLetterOfAuthorityTable()

        strSQL = "Select * From TDS_LetterOfAuthority Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(lblAY.Text, "'", "''") & "'"
        objDataTable = Connect.GetTable(strSQL)
		
		If objDataTable.Rows.Count > 0 Then
            If blnIsMySql = False Then
                ' DBNull becomes an empty string. IIf evaluates both branches, which only reads
                ' the item here.
                txtBefore.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("Before")), "", objDataTable.Rows(0).Item("Before"))
            Else
                txtBefore.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("Before2")), "", objDataTable.Rows(0).Item("Before2"))
            End If
			txtName.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("Name")), "", objDataTable.Rows(0).Item("Name"))
			txtAddress.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("Address")), "", objDataTable.Rows(0).Item("Address"))
			txtAssesseeName.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("Name")), "", objDataTable.Rows(0).Item("Name"))
			txtPartnersName.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("PartnersName")), "", objDataTable.Rows(0).Item("PartnersName"))
			cboPartnersDesg.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("PartnersDesg")), "", objDataTable.Rows(0).Item("PartnersDesg"))
			txtCompanyName.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("CompanyName")), "", objDataTable.Rows(0).Item("CompanyName"))
			cboCompanyDesg.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("CompanyDesg")), "", objDataTable.Rows(0).Item("CompanyDesg"))
			txtPlace.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("Place")), "", objDataTable.Rows(0).Item("Place"))
			txtDate.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("FormDate")), "", objDataTable.Rows(0).Item("FormDate"))
			txtName1.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("Name")), "", objDataTable.Rows(0).Item("Name"))
			txtStatus.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("Status")), "", objDataTable.Rows(0).Item("Status"))
			txtPartnersName1.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("PartnersName")), 0, objDataTable.Rows(0).Item("PartnersName"))
			cboPartnersDesg1.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("PartnersDesg")), "", objDataTable.Rows(0).Item("PartnersDesg"))
			txtCompanyName1.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("CompanyName")), "", objDataTable.Rows(0).Item("CompanyName"))
			
			cboCompanyDesg1.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("CompanyDesg")), "", objDataTable.Rows(0).Item("CompanyDesg"))
			txtCompanyPlace.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("CompanyPlace")), "", objDataTable.Rows(0).Item("CompanyPlace"))
			txtCurrDate.Text = IIf(IsDBNull(objDataTable.Rows(0).Item("CurrDate")), "", objDataTable.Rows(0).Item("CurrDate"))
            ' SQL Server returns the bit as a Boolean, compared through its string form "True",
            ' while MySQL's value is compared with 1. Setting Checked raises
            ' chkAcceptance_CheckedChanged only when the value actually changes. That handler then
            ' overwrites the 1-suffixed fields just loaded: it copies from the first set when the
            ' box turns on and clears them when it turns off.
            If blnIsMySql = False Then
                If Not IsDBNull(objDataTable.Rows(0).Item("chkAcceptance")) Then
                    If objDataTable.Rows(0).Item("chkAcceptance") = "True" Then
                        chkAcceptance.Checked = True
                    Else
                        chkAcceptance.Checked = False
                    End If
                End If
            Else
                If Not IsDBNull(objDataTable.Rows(0).Item("chkAcceptance")) Then
                    If objDataTable.Rows(0).Item("chkAcceptance") = 1 Then
                        chkAcceptance.Checked = True
                    Else
                        chkAcceptance.Checked = False
                    End If
                End If
            End If
		End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmLetterOfAuthority: LoadLetterOfAuthority" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
		
	End Sub
	
	''' <summary>
	''' Order matters. Defaults are set first, FillFromMaster then overwrites name, address, place,
	''' status and dates, and LoadLetterOfAuthority finally overlays any saved row. FillFromMaster
	''' has no handler of its own, so an error inside it jumps to this method's L1 and skips the
	''' remaining steps.
	''' </summary>
	Private Sub frmLetterOfAuthority_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Dim intLeft As Short
		Dim intTop As Short
		On Error GoTo L1
		
        MdiParent = MDIParent1
        BackColor = frmAssesseeIndex.BackColor
		BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
		BackgroundImageLayout = ImageLayout.Stretch
		Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
		Panel1.BackgroundImageLayout = ImageLayout.Stretch
		Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
		Panel2.BackgroundImageLayout = ImageLayout.Stretch
		
		checkLetterOfAuthorityTable()
		
		btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
		btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
		btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
		btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

		' AY comes from the last four characters of the financial year combo: text ending in 2023
		' gives 2023-2024. A non-numeric ending makes Val return 0, so the second half becomes 1.
		lblAY.Text = Strings.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & CStr(Val(Strings.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1)
		
		txtAY.Text = Strings.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & CStr(Val(Strings.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1)
		mskAY.Text = Strings.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & CStr(Val(Strings.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1)
		txtName.Text = strAssesseeName
		txtName1.Text = strAssesseeName
		txtAssesseeName.Text = strAssesseeName
		' FillFromMaster replaces this space-joined address with a comma-joined one a few lines
		' below.
		txtAddress.Text = Trim(frmAssesseeIndex.txtFlat.Text & " " & frmAssesseeIndex.txtPremises.Text & " " & frmAssesseeIndex.txtRoad.Text & " " & frmAssesseeIndex.txtArea.Text & " " & frmAssesseeIndex.txtCity.Text & " " & frmAssesseeIndex.txtDistrict.Text & " " & frmAssesseeIndex.mskPIN.Text & " " & frmAssesseeIndex.cboState.Text)
		
		txtStatus.Text = frmAssesseeIndex.cboStatus.Text
		
		FillFromMaster()
		
		LoadLetterOfAuthority()
		
		' txtLeft and txtTop are filled before blnMarginChange is cleared. Writing them raises
		' their TextChanged handlers, which set the flag, so clearing it afterwards stops the load
		' from counting as an edit.
		GetMargin("LetterOfAuthority", intLeft, intTop)
		txtLeft.Text = intLeft
		txtTop.Text = intTop
		blnMarginChange = False
		
		' The assessee name is appended to the designer caption.
		Text = Text & "- " & strAssesseeName
		
L0:
        Exit Sub
L1:
        MsgBox("Error at frmLetterOfAuthority : frmLetterOfAuthority_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
		
	End Sub
	
	''' <summary>
	''' Each GotFocus handler selects the whole text, so typing replaces the field's content.
	''' </summary>
	Private Sub txtBefore_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBefore.GotFocus
		txtBefore.SelectAll()
	End Sub
	
	Private Sub txtAY_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAY.GotFocus
		txtAY.SelectAll()
	End Sub
	
	Private Sub txtName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtName.GotFocus
		txtName.SelectAll()
	End Sub
	
	Private Sub txtAddress_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddress.GotFocus
		txtAddress.SelectAll()
	End Sub
	
	Private Sub txtAssesseeName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAssesseeName.GotFocus
		txtAssesseeName.SelectAll()
	End Sub
	
	Private Sub txtPlace_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPlace.GotFocus
		txtPlace.SelectAll()
	End Sub
	
	Private Sub txtDate_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDate.GotFocus
		txtDate.SelectAll()
	End Sub
	
	Private Sub txtName1_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtName1.GotFocus
		txtName1.SelectAll()
	End Sub
	
	Private Sub txtStatus_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStatus.GotFocus
		txtStatus.SelectAll()
	End Sub
	
	Private Sub mskAY_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mskAY.GotFocus
		mskAY.SelectAll()
	End Sub
	
	Private Sub txtCompanyPlace_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyPlace.GotFocus
		txtCompanyPlace.SelectAll()
	End Sub

    Private Sub txtCurrDate_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCurrDate.GotFocus
        txtCurrDate.SelectAll()
    End Sub

    Private Sub btnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        ' SaveLetterOfAuthority shows its own error message and sets blnSaved only when the row
        ' is written, so the success message follows only a completed save. The button is disabled while the save runs.
        SaveLetterOfAuthority()
        btnSave.Enabled = True
        If blnSaved Then MsgBox("Data Saved Successfully")
    End Sub

    ''' <summary>
    ''' Builds a fresh report from Reports\LetterOfAuthority.rpt under the application folder and
    ''' hands it to frmPreview's viewer.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPreview.Click

        On Error GoTo L1

        Dim PgMargin As PageMargins

        ' The only blocked case is a licensed copy whose product is ETDS_STANDARD while
        ' blnETDSStandard is False; every other combination goes on to the preview.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' Margins are stored through Val, so a box reading "12mm" stores 12 and an empty box
        ' stores 0.
        If blnMarginChange = True Then
            AddUpdateMargin("LetterOfAuthority", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ReportToView = Nothing
        ' The report must be loaded before PopulateLOAPreview runs, because that method sets the
        ' report's text objects.
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\LetterOfAuthority.rpt", OpenReportMethod.OpenReportByDefault)
        PopulateLOAPreview()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        ' Each margin box is multiplied by 56.7: a left box of 10 gives 567, and an empty box
        ' gives 0.
        PgMargin.leftMargin = Val(txtLeft.Text) * 56.7
        PgMargin.topMargin = Val(txtTop.Text) * 56.7

        ReportToView.PrintOptions.ApplyPageMargins(PgMargin)
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

L0:
        Exit Sub
L1:
        MsgBox("Error at frmLetterOfAuthority : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
	
	''' <summary>
	''' Typing in a margin box, or Load writing the stored margin into it, marks the margins as
	''' changed.
	''' </summary>
	Private Sub txtLeft_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLeft.TextChanged
		blnMarginChange = True
	End Sub
	
	Private Sub txtTop_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTop.TextChanged
		blnMarginChange = True
	End Sub
	
	''' <summary>
	''' Fills defaults from the assessee shown on frmAssesseeIndex and rebuilds the designation
	''' lists. It has no error handler, so its errors go to the caller's handler.
	''' </summary>
	Private Sub FillFromMaster()
		
		Dim strSQL As String
		Dim objDataTable As New DataTable
		Dim objDataRow As DataRow
		Dim intCount As Integer
		
		txtFileNo.Text = frmAssesseeIndex.txtFileNo.Text
		txtName.Text = frmAssesseeIndex.txtPrefix.Text & " " & strAssesseeName
		txtAssesseeName.Text = frmAssesseeIndex.txtPrefix.Text & " " & strAssesseeName
		txtName1.Text = frmAssesseeIndex.txtPrefix.Text & " " & strAssesseeName
		' Flat is always followed by ", ". Premises and road are added with a trailing separator,
		' and area without one. Flat "12", premises "", road "MG Road" and area "" give "12, MG
		' Road, ".
		txtAddress.Text = frmAssesseeIndex.txtFlat.Text & ", "
		If frmAssesseeIndex.txtPremises.Text <> "" Then
			txtAddress.Text = txtAddress.Text & frmAssesseeIndex.txtPremises.Text & ", "
		End If
		If frmAssesseeIndex.txtRoad.Text <> "" Then
			txtAddress.Text = txtAddress.Text & frmAssesseeIndex.txtRoad.Text & ", "
		End If
		If frmAssesseeIndex.txtArea.Text <> "" Then
			txtAddress.Text = txtAddress.Text & frmAssesseeIndex.txtArea.Text
		End If
		txtPlace.Text = frmAssesseeIndex.txtCity.Text
		
		' Both dates default to today in dd/MM/yyyy. PopulateLOAPreview later checks these dates
		' with IsDate.
		txtDate.Text = Today.ToString("dd/MM/yyyy")
		txtStatus.Text = frmAssesseeIndex.cboStatus.Text
		
		txtCompanyPlace.Text = frmAssesseeIndex.txtCity.Text
        txtCurrDate.Text = Today.ToString("dd/MM/yyyy")
		
		' The lists are cleared first so they hold no stale entries. Previously saved designations
		' come first, with a NULL one shown as an empty item, followed by three fixed choices. The
		' 1-suffixed combo gets the same items.
		cboPartnersDesg.Items.Clear()
		cboPartnersDesg1.Items.Clear()
		strSQL = "SELECT DISTINCT PartnersDesg From TDS_LetterOfAuthority"
		
		CheckDatabaseConnection()
		
		objDataTable = Connect.GetTable(strSQL)

        For intCount = 0 To objDataTable.Rows.Count - 1
            objDataRow = objDataTable.Rows(intCount)
            cboPartnersDesg.Items.Add(IIf(IsDBNull(objDataRow.Item("PartnersDesg")), "", objDataRow.Item("PartnersDesg")))
            cboPartnersDesg1.Items.Add(IIf(IsDBNull(objDataRow.Item("PartnersDesg")), "", objDataRow.Item("PartnersDesg")))
		Next
		cboPartnersDesg.Items.Add("Chartered Accountant(s)")
		cboPartnersDesg1.Items.Add("Chartered Accountant(s)")
		cboPartnersDesg.Items.Add("Tax Practitioner(s)")
		cboPartnersDesg1.Items.Add("Tax Practitioner(s)")
		cboPartnersDesg.Items.Add("Advocate(s)")
		cboPartnersDesg1.Items.Add("Advocate(s)")
		
		cboCompanyDesg.Items.Clear()
		cboCompanyDesg1.Items.Clear()
		strSQL = "SELECT DISTINCT CompanyDesg From TDS_LetterOfAuthority "
		
		Dim objDataTableComp As New DataTable
        objDataTableComp = Connect.GetTable(strSQL)

        For intCount = 0 To objDataTableComp.Rows.Count - 1
            objDataRow = objDataTableComp.Rows(intCount)
            cboCompanyDesg.Items.Add(IIf(IsDBNull(objDataRow.Item("CompanyDesg")), "", objDataRow.Item("CompanyDesg")))
            cboCompanyDesg1.Items.Add(IIf(IsDBNull(objDataRow.Item("CompanyDesg")), "", objDataRow.Item("CompanyDesg")))
        Next

        ' The company list's fixed choices are worded differently from the partners' list.
        cboCompanyDesg.Items.Add("Chartered Accountants")
		cboCompanyDesg1.Items.Add("Chartered Accountants")
		cboCompanyDesg.Items.Add("Tax Practitioner(s)")
		cboCompanyDesg1.Items.Add("Tax Practitioner(s)")
		cboCompanyDesg.Items.Add("Advocates")
		cboCompanyDesg1.Items.Add("Advocates")
	End Sub

    ''' <summary>
    ''' Uses the same licence check, margin saving and report preparation as btnPreview_Click. The
    ''' report is left in ReportToView, and frmPrint is shown instead of the viewer form.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrint.Click

        On Error GoTo L1

        Dim PgMargin As PageMargins

        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        If blnMarginChange = True Then
            AddUpdateMargin("LetterOfAuthority", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\LetterOfAuthority.rpt", OpenReportMethod.OpenReportByDefault)
        PopulateLOAPreview()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        PgMargin.leftMargin = Val(txtLeft.Text) * 56.7
        PgMargin.topMargin = Val(txtTop.Text) * 56.7

        ReportToView.PrintOptions.ApplyPageMargins(PgMargin)
        frmPrint.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmLetterOfAuthority : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
	
	Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' Hovering shows btnImage.Image on the button, and leaving restores the shared background
	''' image set in Load.
	''' </summary>
	Private Sub btnClose_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.MouseHover
		btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub
	
	Private Sub btnClose_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.MouseLeave
		btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub
	
	Private Sub btnPreview_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPreview.MouseHover
		btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub
	
	Private Sub btnPreview_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPreview.MouseLeave
		btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub
	
	Private Sub btnPrint_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrint.MouseHover
		btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub
	
	Private Sub btnPrint_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrint.MouseLeave
		btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub
	
	Private Sub txtCompanyName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyName.GotFocus
		txtCompanyName.SelectAll()
	End Sub
	
	Private Sub txtCompanyName1_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompanyName1.GotFocus
		txtCompanyName1.SelectAll()
	End Sub
	
	Private Sub txtPartnersName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPartnersName.GotFocus
		txtPartnersName.SelectAll()
	End Sub
	
	Private Sub txtPartnersName1_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPartnersName1.GotFocus
		txtPartnersName1.SelectAll()
	End Sub
	
	''' <summary>
	''' Ticking copies the first partner and company entries into the 1-suffixed fields, and
	''' unticking clears them. Edits to the first set made after ticking are copied only when the
	''' box is ticked again.
	''' </summary>
	Private Sub chkAcceptance_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAcceptance.CheckedChanged
		If chkAcceptance.Checked = True Then
			txtPartnersName1.Text = txtPartnersName.Text
			cboPartnersDesg1.Text = cboPartnersDesg.Text
			txtCompanyName1.Text = txtCompanyName.Text
			cboCompanyDesg1.Text = cboCompanyDesg.Text
		Else
			txtPartnersName1.Text = ""
			cboPartnersDesg1.Text = ""
			txtCompanyName1.Text = ""
			cboCompanyDesg1.Text = ""
		End If
	End Sub
	
	Private Sub frmLetterOfAuthority_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Click
	End Sub
End Class
