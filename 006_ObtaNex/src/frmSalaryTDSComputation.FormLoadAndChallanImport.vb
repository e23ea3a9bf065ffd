' Loads the salary TDS computation form and provides helpers around it. On load it sets up the
' date cells of the spread grids, sizes the panels to the MDI parent and applies the theme image.
' It then copies the deductor and responsible-person details from frmAssesseeIndex into this form
' and runs the loaders and table checks. ImportChallanFile lets the user pick a .csi file, copies
' it to strCopyChallanPath and calls CopyNSDLCertificate to place a certificate file next to the
' chosen file. Function keys F1 to F12 are routed to the matching buttons, and F10 opens a Form
' 27A PDF named from the TAN, quarter and year. Most routines show errors in a message box and
' leave through label L0.
Imports ObtaNex.GalreRen_TDS
Imports System.IO
Imports System.Data.SqlClient
Imports System.Windows.Forms.FolderBrowserDialog
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient
Imports System.Net.HttpWebRequest
Imports System.Net.HttpWebResponse
Imports RestSharp
Imports Newtonsoft.Json
Imports HtmlAgilityPack
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization
Imports Syncfusion.DocToPDFConverter
Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the user pick a .csi challan file, copies it to strCopyChallanPath, and then puts the
    ''' certificate file in the folder the file was picked from.
    ''' </summary>
    Private Sub ImportChallanFile()
        On Error GoTo L1
        Dim OpenFileDialog1 As New OpenFileDialog
        With OpenFileDialog1
            .Title = "GalreRen - Select Challan File for Validation of Challan"
            .Filter = "e-TDS e-TCS Files (*.csi)|*.csi"
            .FilterIndex = 1
            ' The dialog opens in the output folder held in strOutFilePath.
            .InitialDirectory = strOutFilePath
            .FileName = ""
            ' The dialog result is not checked. A cancelled dialog is detected by the empty
            ' FileName test below.
            .ShowDialog()
        End With

        ' Both strCINFileName and strCINFilePath receive the full chosen path, so later code can
        ' read either one.
        strCINFileName = OpenFileDialog1.FileName
        strCINFilePath = strCINFileName
        ' An empty name means the user cancelled or chose nothing, so nothing is copied.
        If strCINFilePath = "" Then Exit Sub

        Dim fso As Object
        fso = CreateObject("Scripting.FileSystemObject")
        ' Doubled backslashes in the target path are collapsed to single ones before the copy.
        ' Because of the GoTo L1 handler, a failure in the copy shows a message and skips the
        ' certificate step.
        fso.CopyFile(strCINFilePath, Replace(strCopyChallanPath, "\\", "\"))

        ' From here on, errors are ignored with no message.
        On Error Resume Next
        Dim strChallanFolder As String
        ' The folder of the chosen path, whatever the length of the file name, with a trailing
        ' backslash, e.g. "D:\Out\", which the certificate copy needs.
        strChallanFolder = System.IO.Path.GetDirectoryName(strCINFilePath) & "\"
        CopyNSDLCertificate(strChallanFolder)
L0:
        Exit Sub
L1:
        MsgBox("frmSalaryTDSComputation- ImportChallanFile :" & Err.Description)
        Resume L0
    End Sub
    ''' <summary>
    ''' Puts a fresh copy of e-mudhra.cer in the given folder. The argument must end with a
    ''' backslash, because the file name is appended directly to it.
    ''' </summary>
    Private Sub CopyNSDLCertificate(ByVal strOutFilePath As String)
        ' Every error in this routine is ignored. If the source file is missing, the folder is
        ' simply left without the certificate.
        On Error Resume Next
        ' Collapses "\\" to "\" so that a folder passed as "D:\Out\\" still gives a valid
        ' "D:\Out\e-mudhra.cer".
        strOutFilePath = Replace(strOutFilePath, "\\", "\")
        ' Any existing copy is deleted first. The copy below also overwrites, so both steps lead
        ' to the same end state.
        If File.Exists(strOutFilePath & "e-mudhra.cer") Then
            My.Computer.FileSystem.DeleteFile(strOutFilePath & "e-mudhra.cer")
        End If
        ' The source is the "FVU Current" subfolder under the application's startup folder.
        File.Copy(Application.StartupPath & "\FVU Current\e-mudhra.cer", strOutFilePath & "e-mudhra.cer", True)
    End Sub


    ''' <summary>
    ''' Opens the Form 27A PDF for the selected quarter and year if it has already been generated.
    ''' Otherwise it tells the user to generate the FVU file first.
    ''' </summary>
    Private Sub btnF10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF10.Click
        On Error GoTo L1
        Dim strFileName As String
        ' The year part is the first four characters of the FY label followed by its last two. For
        ' example, TAN text T, quarter "Q1" and FY "2020-2021" give "27A_T_24Q_Q1_202021.pdf".
        strFileName = "27A_" & frmAssesseeIndex.txtTAN.Text & "_24Q_" & cboQuarter.Text & "_" & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & ".pdf"

        ' Dir returns an empty string when nothing matches, so a non-empty result means the file
        ' was found in str27APath.
        If Dir(str27APath & strFileName, FileAttribute.Directory) <> "" Then
            ' The full path is wrapped in double quotes so that Explorer receives it as one
            ' argument even when it contains spaces.
            Shell("explorer """ & str27APath & strFileName & """", AppWinStyle.MaximizedFocus)
            GoTo L0
        Else
            MsgBox("Form 27A PDF file not present at " & str27APath & vbCrLf & "First generate the e-TDS FVU File then click this button", MsgBoxStyle.Information)
        End If
L0:
        Exit Sub
L1:
        MsgBox("frmSalaryTDSComputation - btnF10_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub


    ''' <summary>
    ''' Maps the function keys to the form's buttons so that F1 to F12 work like clicks. The
    ''' KeyEventArgs is passed on as the EventArgs of the click handler.
    ''' </summary>
    Private Sub frmSalaryTDSComputation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo L1
        ' The keys are routed only when neither Ctrl nor Alt is held. Shift combinations still
        ' fire the buttons, and other keys pass through untouched.
        If (e.Control = False) And (e.Alt = False) Then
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
L0:
        Exit Sub
L1:
        MsgBox("Error at frmSalaryTDSComputation : frmSalaryTDSComputation_KeyDown " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Sets up the form once when it is shown. blnFormLoad stays True while the fields are filled,
    ''' and it is reset at L0 even when an error cuts the load short.
    ''' </summary>
    Private Sub frmSalaryTDSComputation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L1
        blnFormLoad = True
        Me.BackColor = frmAssesseeIndex.BackColor
        ' One date cell type is shared by two cells of sprEntry and three columns' first row of
        ' sprChallan, so they all get the same format and default.
        Dim datePeriod As New FarPoint.Win.Spread.CellType.DateTimeCellType
        datePeriod.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.ShortDate
        datePeriod.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        datePeriod.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        datePeriod.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.ShortDate
        datePeriod.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.Date

        datePeriod.TimeDefault = Date.Today
        datePeriod.UserDefinedFormat = "dd/MM/yyyy"
        ' The default date depends on the current month. Month 1 goes back 3 months and month 2
        ' goes back 4, both landing in month 10 of the previous year. Month 12 goes back 2, also
        ' to month 10. Months 4, 6, 9 and 11 go back one month. Every other month uses today.
        Select Case Date.Now.Month
            Case 1
                datePeriod.DateDefault = Date.Now.AddMonths(-3)
            Case 2
                datePeriod.DateDefault = Date.Now.AddMonths(-4)
            Case 4, 6, 9, 11
                datePeriod.DateDefault = Date.Now.AddMonths(-1)
            Case 12
                datePeriod.DateDefault = Date.Now.AddMonths(-2)
            Case Else
                datePeriod.DateDefault = Date.Now
        End Select
        sprEntry_Sheet1.Cells(0, 1).CellType = datePeriod
        sprEntry_Sheet1.Cells(1, 1).CellType = datePeriod

        sprChallan_Sheet1.Cells(0, 14).CellType = datePeriod
        sprChallan_Sheet1.Cells(0, 25).CellType = datePeriod
        sprChallan_Sheet1.Cells(0, 27).CellType = datePeriod
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        ' MdiParent must be set before Load runs. If it is Nothing, this line raises an error and
        ' the rest of the load is skipped through L1.
        Panel3.Width = MdiParent.Width - 30
        sprTransDetails.Width = Panel3.Width - 30
        Panel2.Width = MdiParent.Width - 30
        sprEntry.Width = Panel2.Width - 30
        Panel4.Width = MdiParent.Width - 30
        sprChallan.Width = Panel3.Width - 30
        ' The themed button image is applied only when blnNoTheme is False. The form and Panel1
        ' receive it in either case.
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
        ' The branch combo is filled before cboBranch.SelectedIndex is set to 0. On an empty combo
        ' that assignment would raise an error and jump to L1, skipping the remaining loaders.
        LoadBranchCombo()
        cboQuarter.Text = "Q1"
        ' The first quarter's period is built from the first four characters of the FY label. For
        ' FY "2018-2019" both dates use the year 2018.
        mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4)
        mskPeriodTo.Text = "30/06/" & Strings.Left(lblFY.Text, 4)
        cboReturnType.SelectedIndex = 0
        cboBranch.SelectedIndex = 0
        LoadDeducteeMaster()
        FillFromMaster()
        ' blnFormLoad is cleared here, before the remaining loaders run, so they run as outside
        ' the load phase.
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
        ' The FY labels share a fixed "YYYY-YYYY" form, so plain string comparison orders them by
        ' year. For example, "2021-2022" >= "2020-2021" is True.
        If lblFY.Text >= "2020-2021" Then btnSalaryAnnexureOld.Visible = False
        If lblFY.Text >= "2018-2019" Then
            ' From FY 2018-2019 the cess caption in the entry sheet and in challan column 6 reads
            ' "Health & Edu. Cess". Earlier years show "Education Cess".
            sprEntry_Sheet1.Cells(4, 2).Text = "   Health & Edu. Cess"
            sprChallan_Sheet1.Columns(6).Label = "Health & Edu. Cess"
            btnImportTextFile.Visible = True
        Else
            sprEntry_Sheet1.Cells(4, 2).Text = "   Education Cess"
            sprChallan_Sheet1.Columns(6).Label = "Edu. Cess"
            btnImportTextFile.Visible = True
        End If
        ' The deductor name is appended to the existing caption, with a dash between them.
        Me.Text = Me.Text & "- " & strAssesseeName
        If lblFY.Text >= "2018-2019" Then
            btnImportTextFile.Visible = True
        Else
            btnImportTextFile.Visible = True
        End If
        CheckAnnualSalaryTDSTransactionTableNew()
        CheckComputationChapVIDetailsTable()
        CheckComputationUnderSection10DetailsTable()
L0:
        blnFormLoad = False
        Exit Sub
L1:
        MsgBox("Error at frmSalaryTDSComputation : frmSalaryTDSComputation_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Copies the deductor, responsible-person and government-office details from the open
    ''' frmAssesseeIndex into this form's fields. Several address lines are cut to at most 25
    ''' characters.
    ''' </summary>
    Private Sub FillFromMaster()
        On Error GoTo L1
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtTANRegNo.Text = frmAssesseeIndex.txtTANRegNo.Text
        txtDeductorName.Text = strAssesseeName
        txtBranch.Text = frmAssesseeIndex.txtBranchName.Text
        ' Text longer than 25 characters keeps only its first 25. For example, a 30-character flat
        ' line loses its last 5 characters, while shorter text is copied whole.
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
        If frmAssesseeIndex.cboState.Text <> "" Then
            ' A state stored as "UTTARANCHAL" is shown as "UTTARAKHAND". Any other non-empty state
            ' is copied as it is.
            If frmAssesseeIndex.cboState.Text = "UTTARANCHAL" Then
                cboState.Text = "UTTARAKHAND"
            Else
                cboState.Text = frmAssesseeIndex.cboState.Text
            End If
        Else
            ' An empty source state clears the selection (index -1) rather than leaving an earlier
            ' value in place.
            cboState.SelectedIndex = -1
        End If
        txtPIN.Text = frmAssesseeIndex.mskPIN.Text
        txtSTD.Text = frmAssesseeIndex.txtSTD1.Text
        txtPhone.Text = frmAssesseeIndex.txtPhone1.Text
        txtAltSTD.Text = frmAssesseeIndex.txtSTD2.Text
        txtAltPhone.Text = frmAssesseeIndex.txtPhone2.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtAltEmail.Text = frmAssesseeIndex.txtEmail2.Text
        If frmAssesseeIndex.cboDeductorType.Text <> "" Then
            cboDeductorType.Text = frmAssesseeIndex.cboDeductorType.Text
        Else
            cboDeductorType.SelectedIndex = -1
        End If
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
        ' The responsible person's city goes into txtPRTown and is limited to 25 characters, like
        ' the address lines above.
        If frmAssesseeIndex.txtPRCity.Text.Length > 25 Then
            txtPRTown.Text = frmAssesseeIndex.txtPRCity.Text.Substring(0, 25)
        Else
            txtPRTown.Text = frmAssesseeIndex.txtPRCity.Text
        End If

        If frmAssesseeIndex.cboPRState.Text <> "" Then
            If frmAssesseeIndex.cboPRState.Text = "UTTARANCHAL" Then
                cboPRState.Text = "UTTARAKHAND"
            Else
                cboPRState.Text = frmAssesseeIndex.cboPRState.Text
            End If
        Else
            cboPRState.SelectedIndex = -1
        End If
        txtPRPIN.Text = frmAssesseeIndex.txtPRPIN.Text
        txtPRSTD.Text = frmAssesseeIndex.txtPRStd.Text
        txtPRPhone.Text = frmAssesseeIndex.txtPRPhone.Text
        txtPRAltSTD.Text = frmAssesseeIndex.txtPRAltStd.Text
        txtPRAltPhone.Text = frmAssesseeIndex.txtPRAltPhone.Text
        txtPREmail.Text = frmAssesseeIndex.txtPREmail1.Text
        txtPRAltEmail.Text = frmAssesseeIndex.txtPREmail2.Text
        txtPAOCode.Text = frmAssesseeIndex.txtPAOCode.Text
        txtDDOCode.Text = frmAssesseeIndex.txtDDOCode.Text
        txtPAORegNo.Text = frmAssesseeIndex.txtPAORegNo.Text
        txtDDORegNo.Text = frmAssesseeIndex.txtDDORegNo.Text
        If frmAssesseeIndex.cboMinistryName.Text <> "" Then
            cboMinistry.Text = frmAssesseeIndex.cboMinistryName.Text
        Else
            cboMinistry.SelectedIndex = -1
        End If
        ' Leading and trailing spaces are trimmed from the ministry text, and the ministry state
        ' is trimmed before it is compared, so a value of only spaces is treated as empty.
        txtMinistryOther.Text = frmAssesseeIndex.txtOtherName.Text.Trim
        If frmAssesseeIndex.cboStateName.Text.Trim() <> "" Then
            If frmAssesseeIndex.cboStateName.Text.Trim = "UTTARANCHAL" Then
                cboMinistryState.Text = "UTTARAKHAND"
            Else
                cboMinistryState.Text = frmAssesseeIndex.cboStateName.Text.Trim
            End If
        Else
            cboMinistryState.SelectedIndex = -1
        End If
        txtAIN.Text = frmAssesseeIndex.txtAIN.Text
        txtPRMobileNo.Text = frmAssesseeIndex.txtPRMobileNo.Text
L0:
        Exit Sub
L1:
        MsgBox("Error at frmSalaryTDSComputation : FillFromMaster " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
End Class
