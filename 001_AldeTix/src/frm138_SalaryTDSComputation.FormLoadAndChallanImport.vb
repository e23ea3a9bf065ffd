' Partial form code that fills a salary TDS computation screen from the open assessee index form,
' maps the F1 to F12 keys to their buttons, opens a generated Form 27A PDF and imports a .csi
' challan file. On load, date cell types are attached to grid cells, the form is themed and sized
' from its MDI parent, the quarter is preset to Q1, and deductor and principal officer details are
' copied in by FillFromMaster before further loaders and table checks run in a fixed order.
' Challan import copies the chosen file to strCopyChallanPath, then CopyNSDLCertificate puts a
' certificate file in the chosen file's folder. Module-level fields such as strOutFilePath,
' strCINFilePath, str27APath and blnFormLoad carry state between these routines.
Imports System.IO
Imports System.Data.OleDb
Imports System.IO.Path
Imports HtmlAgilityPack
Imports mshtml
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.Web
Imports System.Security.Cryptography

Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

#Region "Import Text File"

    ''' <summary>
    ''' Lets the user pick a .csi file, starting in strOutFilePath, and stores the name in both
    ''' strCINFileName and strCINFilePath; the dialog's result is not checked, so only an empty name
    ''' stops the import.
    ''' </summary>
    Private Sub ImportChallanFile()
        Dim o As New OpenFileDialog
        With o
            .Title = "GalreRen - Select Challan File for Validation of Challan"
            .Filter = "e-TDS e-TCS Files (*.csi)|*.csi"
            .FilterIndex = 1
            .InitialDirectory = strOutFilePath
            .FileName = ""
            .ShowDialog()

            strCINFileName = .FileName
            strCINFilePath = strCINFileName
            ' A cancelled dialog leaves the name empty: nothing is copied.
            If strCINFilePath = "" Then Exit Sub

        End With

        ' The handler is set only after the dialog, so an error raised while choosing the file is
        ' not caught here.
        On Error GoTo errH
        Dim strNSDLCertPath As String
        Dim F As Object = CreateObject("Scripting.FileSystemObject")
        ' The file system object is late-bound, so CopyFile is resolved at run time; doubled
        ' backslashes in the destination are collapsed, so a\\b becomes a\b.
        F.CopyFile(strCINFilePath, Replace(strCopyChallanPath, "\\", "\"))

        ' Takes the folder of the chosen path, ending with a path separator, whatever the length
        ' of the file name.
        strNSDLCertPath = GetDirectoryName(strCINFilePath) & "\"

        ' The folder passed here is the source file's folder, not the copy destination, so the
        ' certificate lands beside the file the user picked.
        CopyNSDLCertificate(strNSDLCertPath)
L0:
        Exit Sub

errH:
        MsgBox("frm138_SalaryTDSComputation- ImportChallanFile :" & Err.Description)
        ' A failed copy is reported, and the certificate is still placed.
        Resume Next

    End Sub

    ''' <summary>
    ''' Copies the certificate kept in the FVU Current26 folder under the application's startup path
    ''' into the given folder, which must end with a path separator because the file name is
    ''' appended directly. The parameter shadows the strOutFilePath field; being ByVal, the cleanup
    ''' below changes only the local copy.
    ''' </summary>
    Private Sub CopyNSDLCertificate(ByVal strOutFilePath As String)

        On Error GoTo errH
        strOutFilePath = Replace(strOutFilePath, "\\", "\")
        ' Any earlier certificate there is deleted first; the copy below is also told to
        ' overwrite.
        If File.Exists(strOutFilePath & "e-mudhra.cer") Then My.Computer.FileSystem.DeleteFile(strOutFilePath & "e-mudhra.cer")
        File.Copy(System.Windows.Forms.Application.StartupPath & "\FVU Current26\e-mudhra.cer", strOutFilePath & "e-mudhra.cer", True)
L0:
        Exit Sub

' Any failure, including a missing source certificate, is reported and the routine then ends
' through L0 without retrying.
errH:
        MsgBox("frm138_SalaryTDSComputation- CopyNSDLCertificate :" & Err.Description)
        Resume L0

    End Sub

#End Region
    ''' <summary>
    ''' Builds the expected PDF name from the index form's TAN, the quarter and the FY label; for a
    ''' label shaped AAAA-BB the first four and last two characters are joined, so Q1 gives
    ''' TAN_138_Q1_AAAABB.pdf.
    ''' </summary>
    Private Sub btnF10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF10.Click
        Dim str27AFile As String

        str27AFile = frmAssesseeIndex.txtTAN.Text & "_138_" & cboQuarter.Text & "_" & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & ".pdf"

        ' Dir returns an empty string when nothing matches; the Directory attribute lets a folder
        ' of that name count as well as a file.
        If Dir(str27APath & str27AFile, FileAttribute.Directory) <> "" Then
            ' The path is wrapped in quotes so spaces survive, and explorer opens the PDF with the
            ' program associated with it.
            Shell("explorer """ & str27APath & str27AFile & """", AppWinStyle.MaximizedFocus)
        Else

            MsgBox("Form 27A PDF file not present at " & str27APath & vbCrLf & "First generate the e-TDS FVU File then click this button", MsgBoxStyle.Information)
        End If

    End Sub

    ''' <summary>
    ''' Maps F1 to F12 presses to the matching button handlers when neither Ctrl nor Alt is held;
    ''' Shift is not tested, so Shift with an F-key also triggers them. The key event arguments are
    ''' passed on as the handlers' EventArgs.
    ''' </summary>
    Private Sub frm138_SalaryTDSComputation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Not e.Control And Not e.Alt Then

            Select Case e.KeyCode
                Case Keys.F1
                    btnF1_Click(sender, e)
                Case Keys.F2
                    btnF2_Click(sender, e)
                Case Keys.F3
                    btnF3_Click(sender, e)
                Case Keys.F4
                    btnF4_Click(sender, e)
                Case Keys.F5
                    btnF5_Click(sender, e)
                Case Keys.F6
                    btnF6_Click(sender, e)
                Case Keys.F7
                    btnF7_Click(sender, e)
                Case Keys.F8
                    btnF8_Click(sender, e)
                Case Keys.F9
                    btnF9_Click(sender, e)
                Case Keys.F10
                    btnF10_Click(sender, e)
                Case Keys.F11
                    btnF11_Click(sender, e)
                Case Keys.F12
                    btnF12_Click(sender, e)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs setup in order: blnFormLoad is True while controls are filled and is cleared after
    ''' FillFromMaster, then deductor, bank, challan and transaction data load and the database
    ''' tables are checked before it is cleared again. MdiParent must be set before the form loads,
    ''' since panel widths are taken from it.
    ''' </summary>
    Private Sub frm138_SalaryTDSComputation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnFormLoad = True

        Me.BackColor = frmAssesseeIndex.BackColor


        ' One date cell type, shown as dd/MM/yyyy, is built once and shared by all the entry and
        ' challan cells set below.
        Dim v As New DateTimeCellType
        v.DateTimeFormat = CType(5, FarPoint.Win.Spread.CellType.DateTimeFormat)
        v.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        v.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        v.DateTimeFormat = CType(5, FarPoint.Win.Spread.CellType.DateTimeFormat)
        v.EditorValue = CType(2, FarPoint.Win.Spread.CellType.DateTimeEditorValue)
        v.TimeDefault = Date.Today
        v.UserDefinedFormat = "dd/MM/yyyy"
        ' The calendar's default date depends on the current month: January goes back three months
        ' and February four, both landing in October of the previous year; April, June, September
        ' and November go back one; December goes back two, also to October; every other month
        ' uses today.
        Select Case Date.Now.Month
            Case 1
                v.DateDefault = Date.Now.AddMonths(-3)
            Case 2
                v.DateDefault = Date.Now.AddMonths(-4)
            Case 4, 6, 9, 11
                v.DateDefault = Date.Now.AddMonths(-1)
            Case 12
                v.DateDefault = Date.Now.AddMonths(-2)
            Case Else
                v.DateDefault = Date.Now

        End Select

        sprEntry_Sheet1.Cells(0, 1).CellType = v
        sprEntry_Sheet1.Cells(1, 1).CellType = v

        sprChallan_Sheet1.Cells(0, 14).CellType = v
        sprChallan_Sheet1.Cells(0, 25).CellType = v
        sprChallan_Sheet1.Cells(0, 27).CellType = v

        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch


        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        ' Panels are 30 pixels narrower than the MDI parent and grids 30 narrower than the panel
        ' width they read, so the layout follows the parent's size at load time only.
        Panel3.Width = MdiParent.Width - 30
        sprTransDetails.Width = Panel3.Width - 30
        Panel2.Width = MdiParent.Width - 30
        sprEntry.Width = Panel2.Width - 30
        Panel4.Width = MdiParent.Width - 30
        sprChallan.Width = Panel3.Width - 30

        ' Button backgrounds come from the index form's theme image unless blnNoTheme is set.
        If blnNoTheme = False Then
            btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF10.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF11.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF12.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF4.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF9.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnSalaryAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

            btnReports.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        End If

        lblDeductorName.Text = strAssesseeName.ToUpper
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' The tax year swaps hyphens for underscores, so a label AAAA-BB becomes AAAA_BB.
        strTaxYear = lblFY.Text.Replace("-", "_")

        LoadBranchCombo()
        cboQuarter.Text = "Q1"

        ' The period starts in the first quarter, with the year taken from the first four
        ' characters of the FY label.
        mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4)
        mskPeriodTo.Text = "30/06/" & Strings.Left(lblFY.Text, 4)

        cboReturnType.SelectedIndex = 0
        cboBranch.SelectedIndex = 0

        ' FillFromMaster runs while blnFormLoad is still True; the flag is cleared right after it.
        LoadDeducteeMaster()
        FillFromMaster()
        blnFormLoad = False
        If blnAlwaysDoPANVerification = True Then
            chkValidatePAN.Checked = True
        Else
            chkValidatePAN.Checked = False
        End If

        LoadDeductorInfo()
        CheckChallanBankMasterTable()
        FillBankCombo()
        LoadChallanDetails()
        LoadAllTransaction(False)
        ' These labels are written after the loaders, so they replace any text the loads put
        ' there.
        sprEntry_Sheet1.Cells(4, 2).Text = "   Health & Edu. Cess"
        sprChallan_Sheet1.Columns(6).Label = "Health & Edu. Cess"
        btnImportTextFile.Visible = True
        ' The assessee name is appended to the caption each time the form loads.
        Me.Text = Me.Text & "- " & strAssesseeName
        btnImportTextFile.Visible = True

        CheckAnnualSalaryTDSTransactionTableNew()
        CheckComputationChapVIDetailsTable()
        CheckComputationUnderSection10DetailsTable()
        blnFormLoad = False

    End Sub

    ''' <summary>
    ''' Copies deductor and principal officer details from the index form into this form's fields.
    ''' Flat, premises, road and area, and the officer's city, are cut to their first 25 characters,
    ''' so a 30-character road keeps characters 1 to 25; the deductor's city is copied whole. STD
    ''' codes are fixed at 91 and phone numbers come from the mobile fields.
    ''' </summary>
    Private Sub FillFromMaster()

        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtTANRegNo.Text = frmAssesseeIndex.txtTANRegNo.Text
        txtDeductorName.Text = strAssesseeName
        txtBranch.Text = frmAssesseeIndex.txtBranchName.Text

        If frmAssesseeIndex.txtFlat.Text.Length > 25 Then
            txtFlatNo.Text = frmAssesseeIndex.txtFlat.Text.Substring(0, 25)
        Else
            txtFlatNo.Text = frmAssesseeIndex.txtFlat.Text
        End If
        If frmAssesseeIndex.txtPremises.Text.Length > 25 Then
            txtPremise.Text = frmAssesseeIndex.txtPremises.Text.Substring(0, 25)
        Else
            txtPremise.Text = frmAssesseeIndex.txtPremises.Text
        End If

        If frmAssesseeIndex.txtRoad.Text.Length > 25 Then
            txtRoad.Text = frmAssesseeIndex.txtRoad.Text.Substring(0, 25)
        Else
            txtRoad.Text = frmAssesseeIndex.txtRoad.Text
        End If
        If frmAssesseeIndex.txtArea.Text.Length > 25 Then
            txtArea.Text = frmAssesseeIndex.txtArea.Text.Substring(0, 25)
        Else
            txtArea.Text = frmAssesseeIndex.txtArea.Text
        End If

        txtCity.Text = frmAssesseeIndex.txtCity.Text
        ' An empty state clears the selection with index -1, and UTTARANCHAL is replaced so the
        ' combo receives UTTARAKHAND; the officer's state below follows the same rule.
        If Not frmAssesseeIndex.cboState.Text = "" Then
            If frmAssesseeIndex.cboState.Text = "UTTARANCHAL" Then
                cboState.Text = "UTTARAKHAND"
            Else
                cboState.Text = frmAssesseeIndex.cboState.Text
            End If
        Else
            cboState.SelectedIndex = -1
        End If

        txtPIN.Text = frmAssesseeIndex.mskPIN.Text
        txtSTD.Text = "91"
        txtPhone.Text = frmAssesseeIndex.txtMobile1.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text

        If Not frmAssesseeIndex.cboDeductorType.Text = "" Then
            cboDeductorType.Text = frmAssesseeIndex.cboDeductorType.Text
        Else
            cboDeductorType.SelectedIndex = -1
        End If

        'Principal Officer

        txtPRName.Text = frmAssesseeIndex.txtPRNAme.Text
        txtPRDesignation.Text = frmAssesseeIndex.txtPRDesignation.Text


        If frmAssesseeIndex.txtPRFlat.Text.Length > 25 Then
            txtPRFlat.Text = frmAssesseeIndex.txtPRFlat.Text.Substring(0, 25)
        Else
            txtPRFlat.Text = frmAssesseeIndex.txtPRFlat.Text
        End If

        If frmAssesseeIndex.txtPRPremises.Text.Length > 25 Then
            txtPRPremise.Text = frmAssesseeIndex.txtPRPremises.Text.Substring(0, 25)
        Else
            txtPRPremise.Text = frmAssesseeIndex.txtPRPremises.Text
        End If

        If frmAssesseeIndex.txtPRRoad.Text.Length > 25 Then
            txtPRRoad.Text = frmAssesseeIndex.txtPRRoad.Text.Substring(0, 25)
        Else
            txtPRRoad.Text = frmAssesseeIndex.txtPRRoad.Text
        End If

        If frmAssesseeIndex.txtPRArea.Text.Length > 25 Then
            txtPRArea.Text = frmAssesseeIndex.txtPRArea.Text.Substring(0, 25)
        Else
            txtPRArea.Text = frmAssesseeIndex.txtPRArea.Text


        End If

        If frmAssesseeIndex.txtPRCity.Text.Length > 25 Then
            txtPRTown.Text = frmAssesseeIndex.txtPRCity.Text.Substring(0, 25)
        Else
            txtPRTown.Text = frmAssesseeIndex.txtPRCity.Text
        End If

        If Not frmAssesseeIndex.cboPRState.Text = "" Then
            If frmAssesseeIndex.cboPRState.Text = "UTTARANCHAL" Then
                cboPRState.Text = "UTTARAKHAND"
            Else
                cboPRState.Text = frmAssesseeIndex.cboPRState.Text
            End If

        Else

            cboPRState.SelectedIndex = -1

        End If

        txtPRPIN.Text = frmAssesseeIndex.txtPRPIN.Text
        txtPRSTD.Text = "91"
        txtPRPhone.Text = frmAssesseeIndex.txtPRMobileNo.Text
        txtPREmail.Text = frmAssesseeIndex.txtPREmail1.Text

        If Not frmAssesseeIndex.cboMinistryName.Text = "" Then
            cboMinistry.Text = frmAssesseeIndex.cboMinistryName.Text
        Else
            cboMinistry.SelectedIndex = -1
        End If

        txtMinistryOther.Text = frmAssesseeIndex.txtOtherName.Text.Trim


        ' Unlike the other state combos, this one is compared and filled after trimming, so a
        ' value of only spaces counts as empty.
        If Not frmAssesseeIndex.cboStateName.Text.Trim = "" Then
            If frmAssesseeIndex.cboStateName.Text.Trim = "UTTARANCHAL" Then
                cboMinistryState.Text = "UTTARAKHAND"
            Else
                cboMinistryState.Text = frmAssesseeIndex.cboStateName.Text.Trim
            End If

        Else
            cboMinistryState.SelectedIndex = -1
        End If
        txtAIN.Text = frmAssesseeIndex.txtAIN.Text

    End Sub


End Class
