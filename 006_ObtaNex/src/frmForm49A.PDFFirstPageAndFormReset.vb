' Sets up, clears and prints the Form 49A entry screen. On load it runs the table checks, restyles
' the form and its buttons from the assessee index form's shared button images, reads the saved
' margins, fills the pending list and, when that list is empty, pre-fills from the assessee index.
' Choosing a pending applicant clears every box with ResetForm, puts back the place, records the
' chosen ID and calls LoadForm49A. PopulatePANPDF1 copies page 1 of a PDF template and draws the
' current box values over it: one character per cell at fixed coordinates, plus a tick image for
' each checked box. The tick image is read only in Load, so printing depends on Load having
' finished.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports ObtaNex.TaxPro_TDS

Partial Friend Class frmForm49A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads a saved applicant into the form. Clearing first is needed because the fill code only
    ''' ever sets boxes to checked, so ticks from the previous applicant would otherwise stay.
    ''' </summary>
    Private Sub cboPendingPAN_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPendingPAN.SelectedIndexChanged

        ' These guards skip selection events that carry no usable row: no selection, an empty
        ' text, or a text that is the bound row's type name instead of a display value.
        If cboPendingPAN.SelectedIndex = -1 Then Exit Sub
        If cboPendingPAN.Text = "System.Data.DataRowView" Then Exit Sub
        If cboPendingPAN.Text = "" Then Exit Sub
        ' Place is not saved with the applicant: it stays as it was.
        Dim strPlace As String = txtPlace.Text
        ResetForm()
        ' ResetForm blanks txtPlace, so the saved place can only be written back after the reset.
        txtPlace.Text = strPlace
        ' Column 0 of the selected row replaces the -1 that ResetForm wrote into lblID, and it is
        ' set before LoadForm49A is called.
        lblID.Text = cboPendingPAN.Items(cboPendingPAN.SelectedIndex)(0).ToString()
        LoadForm49A()

    End Sub

    ''' <summary>
    ''' Order matters: the tables are checked first, then the tick image and styling are set up,
    ''' then margins, then the pending list, and the assessee index pre-fill runs last.
    ''' </summary>
    Private Sub frmForm49A_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim intLeft As Int16, intTop As Int16
        ' Any error from here on jumps to the message and ends the load, so every later step is
        ' skipped, including FillCombo and the pre-fill.
        On Error GoTo errHandler

        Call checkForm49ATable()

        Call CheckTable49AAnnexure()

        Me.MdiParent = MDIParent1

        strTickPath = Application.StartupPath.ToString & "\Tick2.png"

        ' img is read once here and reused by PopulatePANPDF1 for every tick. If Tick2.png is
        ' missing, this raises the error that skips the rest of the load.
        img = iTextSharp.text.Image.GetInstance(strTickPath)
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        ' In a custom format, "/" is the current culture's date separator, so the text follows the
        ' machine's separator, not always a slash.
        mskVerifyDate.Text = Date.Today.ToString("dd/MM/yyyy")


        '''' SET FORM BACKGROUND 
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        Me.pnl49A.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.pnl49A.BackgroundImageLayout = ImageLayout.Stretch


        ' Every button starts with the resting image, which is the one the mouse-leave handlers
        ' restore. The hover handlers swap in btnImage.Image.
        btnAnnexureABC.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnCloseAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnInstruction.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnOnlineForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreviewAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrintAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSaveAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnFillFromAssesseeIndex.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        '''''''''''' Get Margin
        Call GetMargin("Form49A", intLeft, intTop)
        ' The Int16 margins are turned into text by implicit conversion.
        txtLeft.Text = intLeft
        txtTop.Text = intTop
        ' Cleared after the margin boxes are written, so anything that raised the flag while they
        ' were filled is dropped.
        blnMarginChange = False


        ' Load leaves lblID empty, whereas ResetForm writes -1.
        lblID.Text = ""
        Call FillCombo()


        ' With no pending applicants, the form is pre-filled by calling the click handler directly
        ' and passing Load's own sender and e.
        If cboPendingPAN.Items.Count = 0 Then
            Call btnFillFromAssesseeIndex_Click(sender, e)
        End If
        ' Appends with no space before the dash. A title "X" becomes "X- " followed by the
        ' assessee name.
        Me.Text &= "- " & strAssesseeName

exitHandler:
        Exit Sub
errHandler:
        MsgBox("Error at frmForm49A : frmForm49A_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exitHandler

    End Sub
    ''' <summary>
    ''' Makes sure the annexure table exists. SQL Server needs an existence check first, while the
    ''' MySQL branch lets CREATE TABLE IF NOT EXISTS decide. Errors are shown as a message and end
    ''' the procedure.
    ''' </summary>
    Private Sub CheckTable49AAnnexure()
        On Error GoTo errHandler

        Dim strSql As String, strTableName As String
        strTableName = "TDS_Form_No_49A_Annexure"

        If blnIsMySql = False Then
            ' The lookup matches on table name only, in any schema. The name is a fixed constant,
            ' so the concatenated SQL never varies.
            strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim dr As SqlClient.SqlDataReader = GetReader(strSql)
            If dr.HasRows Then
                'Exist 
                dr.Close()
                Exit Sub
            End If
            ' The reader is closed on both paths, whether the table exists or not, so none stays
            ' open while RunSql creates the table.
            dr.Close()
            ' Columns form three groups prefixed A, B and C. Each group has its own verified name,
            ' father's name and issuer details such as name, designation, telephone, mobile, place
            ' and date. Every column is nullable, no key is declared, and dates are kept as
            ' nvarchar(20) text.
            strSql = "CREATE TABLE [dbo].[" & strTableName & "](
	[ID49A] [bigint] NULL,
	[AssesseeName] [nvarchar](200) NULL,
    [AssesseeNo] [bigint] NULL,
    [AVerName] [nvarchar](200) NULL,
	[AVerFather] [nvarchar](200) NULL,
    [AName] [nvarchar](200) NULL,
	[AFatherName] [nvarchar](200) NULL,
	[ADOB] [nvarchar](20) NULL,
	[AResAddress] [nvarchar](max) NULL,
	[AOfficeAddress] [nvarchar](max) NULL,
	[APreviousName] [nvarchar](200) NULL,
	[AIssuerAddress] [nvarchar](max) NULL,
	[AIssuerName] [nvarchar](200) NULL,
	[AIssuerDesignation] [nvarchar](200) NULL,
    [AIssuerDepartment] [nvarchar](200) NULL,
    [AIssuerIDNo] [nvarchar](200) NULL,
	[AIssuerTelephone] [nvarchar](50) NULL,
	[AIssuerMobile] [nvarchar](50) NULL,
	[AIssuerPlace] [nvarchar](50) NULL,
	[AIssuerDate] [nvarchar](20) NULL,
	[BVerName] [nvarchar](200) NULL,
	[BVerFather] [nvarchar](200) NULL,     
	[BSince] [nvarchar](50) NULL,
	[BCompanyAddress] [nvarchar](max) NULL,
	[BResAddress] [nvarchar](max) NULL,
	[BRegNo] [nvarchar](50) NULL,
	[BCompPAN] [nvarchar](20) NULL,
	[BIssuerName] [nvarchar](200) NULL,
	[BIssuerDesignation] [nvarchar](100) NULL,
	[BIssuerPAN] [nvarchar](50) NULL,
	[BIssuerOfficeAddress] [nvarchar](max) NULL,
	[BIssuerTelephone] [nvarchar](50) NULL,
	[BIssuerMobile] [nvarchar](50) NULL,
	[BIssuerPlace] [nvarchar](50) NULL,
	[BIssuerDate] [nvarchar](20) NULL,
	[CVerName] [nvarchar](200) NULL,
	[CVerFather] [nvarchar](200) NULL,
	[CAccountNo] [nvarchar](50) NULL,
	[CIssuerName] [nvarchar](200) NULL,
	[CIssuerDesignation] [nvarchar](100) NULL,
	[CIssuerPAN] [nvarchar](20) NULL,
	[CIssuerAddress] [nvarchar](max) NULL,
	[CIssuerTelephone] [nvarchar](50) NULL,
	[CIssuerMobile] [nvarchar](50) NULL,
	[CIssuerPlace] [nvarchar](50) NULL,
	[CIssuerDate] [nvarchar](20) NULL
) ON [PRIMARY]"
            RunSql(strSql)
        Else
            ' Same columns as the SQL Server table, but address columns here are nvarchar(500)
            ' instead of nvarchar(max). An address longer than 500 characters fits one database
            ' and not the other.
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(ID49A bigint NULL,
	AssesseeName nvarchar(200) NULL,
    AssesseeNo bigint NULL,
       AVerName nvarchar(200) NULL,
	AVerFather nvarchar(200) NULL,
    AName nvarchar(200) NULL,
	AFatherName nvarchar(200) NULL,
	ADOB nvarchar(20) NULL,
	AResAddress nvarchar(500) NULL,
	AOfficeAddress nvarchar(500) NULL,
	APreviousName nvarchar(200) NULL,
	AIssuerAddress nvarchar(500) NULL,
	AIssuerName nvarchar(200) NULL,
	AIssuerDesignation nvarchar(200) NULL,
    AIssuerDepartment nvarchar(200) NULL,
    AIssuerIDNo nvarchar(200) NULL,
	AIssuerTelephone nvarchar(50) NULL,
	AIssuerMobile nvarchar(50) NULL,
	AIssuerPlace nvarchar(50) NULL,
	AIssuerDate nvarchar(20) NULL,
	BVerName nvarchar(200) NULL,
	BVerFather nvarchar(200) NULL,
       
	BSince nvarchar(50) NULL,
	BCompanyAddress nvarchar(500) NULL,
	BResAddress nvarchar(500) NULL,
	BRegNo nvarchar(50) NULL,
	BCompPAN nvarchar(20) NULL,
	BIssuerName nvarchar(200) NULL,
	BIssuerDesignation nvarchar(100) NULL,
	BIssuerPAN nvarchar(50) NULL,
	BIssuerOfficeAddress nvarchar(500) NULL,
	BIssuerTelephone nvarchar(50) NULL,
	BIssuerMobile nvarchar(50) NULL,
	BIssuerPlace nvarchar(50) NULL,
	BIssuerDate nvarchar(20) NULL,
	CVerName nvarchar(200) NULL,
	CVerFather nvarchar(200) NULL,
	CAccountNo nvarchar(50) NULL,
	CIssuerName nvarchar(200) NULL,
	CIssuerDesignation nvarchar(100) NULL,
	CIssuerPAN nvarchar(20) NULL,
	CIssuerAddress nvarchar(500) NULL,
	CIssuerTelephone nvarchar(50) NULL,
	CIssuerMobile nvarchar(50) NULL,
	CIssuerPlace nvarchar(50) NULL,
	CIssuerDate nvarchar(20) NULL
)"
            RunSql(strSql)
        End If



exitHandler:
        Exit Sub
errHandler:
        MsgBox("Error at frmForm49A : CheckTable49AAnnexure " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exitHandler

    End Sub

    ''' <summary>
    ''' Clears every entry box, combo, checkbox and option button. This is the only place the ticks
    ''' set by the fill code are cleared. chkPreprinted, txtLeft and txtTop are not touched, so
    ''' print settings survive a reset.
    ''' </summary>
    Private Sub ResetForm()
        ' The integer -1 becomes the text "-1" through implicit conversion.
        lblID.Text = -1
        txtAreaCode.Text = ""
        txtAOType.Text = ""
        txtRangeCode.Text = ""
        txtAONo.Text = ""
        txtLastName.Text = ""
        txtFirstName.Text = ""
        txtMiddleName.Text = ""
        txtOthLastName.Text = ""
        txtOthFirstName.Text = ""
        txtOthMiddleName.Text = ""
        txtAbbreviation.Text = ""
        ' Underscores are the mask's prompt characters, so the box looks empty. IsDate fails on
        ' this text, so PopulatePANPDF1 prints no date of birth.
        mskDOB.Text = "__/__/____"
        txtFatherLastName.Text = ""
        txtFatherFirstName.Text = ""
        txtFatherMiddleName.Text = ""
        txtMotherLastName.Text = ""
        txtMotherFirstName.Text = ""
        txtMotherMiddleName.Text = ""
        txtResFlat.Text = ""
        txtResPremises.Text = ""
        txtResDist.Text = ""
        txtResTaluka.Text = ""
        txtResState.Text = ""
        txtResPIN.Text = ""
        txtResPO.Text = ""

        txtOfficeName.Text = ""
        txtOffFlat.Text = ""
        txtOffPremises.Text = ""
        txtOffDist.Text = ""
        txtOffTaluka.Text = ""
        txtOffState.Text = ""
        txtOffPIN.Text = ""
        txtOffPO.Text = ""

        ' The fill routine sets "+91" again, but a reset by itself leaves the country code blank.
        txtCountryCode.Text = ""
        txtSTDCode.Text = ""
        txtPhone.Text = ""
        txtEmail.Text = ""
        txtRegNo.Text = ""
        txtAdharCardNumber.Text = ""

        cboBussCode.SelectedIndex = -1

        txtRepLastName.Text = ""
        txtRepFirstName.Text = ""
        txtRepMiddleName.Text = ""
        txtRepFlat.Text = ""
        txtRepPremises.Text = ""
        txtRepDist.Text = ""
        txtRepTaluka.Text = ""
        txtRepState.Text = ""
        txtRepPIN.Text = ""
        txtRepPO.Text = ""

        cboProofIdentity.SelectedIndex = -1
        cboProofAddress.SelectedIndex = -1
        cboDOBProof.SelectedIndex = -1
        txtName.Text = ""
        txtCapacity.Text = ""
        ' The place is cleared here too. The pending-applicant handler saves and restores it
        ' around the call, while btnNew does not.
        txtPlace.Text = ""

        ' Load sets the verify date to today, but a reset leaves it blank until the user enters
        ' one.
        mskVerifyDate.Text = "__/__/____"
        chkPrefix1.Checked = False
        chkPrefix2.Checked = False
        chkPrefix3.Checked = False
        chkPrefix4.Checked = False

        chkOtherNameYes.Checked = False
        chkOtherNameNo.Checked = False

        chkOtherPrefix1.Checked = False
        chkOtherPrefix2.Checked = False
        chkOtherPrefix3.Checked = False
        chkOtherPrefix4.Checked = False

        chkSexMale.Checked = False
        chkSexFemale.Checked = False
        chkTransgender.Checked = False
        chkFathersName.Checked = False
        chkMothersName.Checked = False
        chkMotherIsSingleParentYes.Checked = False
        chkMotherIsSingleParentNo.Checked = False

        optCommAddr1.Checked = False
        optCommAddr2.Checked = False

        chkIndividual.Checked = False
        chkHUF.Checked = False
        chkCompany.Checked = False
        chkPartnershipFirm.Checked = False
        chkAOP.Checked = False
        chkLtdPartnership.Checked = False
        chkBOI.Checked = False
        chkAJP.Checked = False
        chkLocalAuthority.Checked = False
        chkGovernment.Checked = False
        chkTrusts.Checked = False

        chkSalary.Checked = False
        chkBusiness.Checked = False
        chkHouse.Checked = False
        chkCapitalGain.Checked = False
        chkOtherSource.Checked = False
        chkNoIncone.Checked = False

        chkRepPrefix1.Checked = False
        chkRepPrefix2.Checked = False
        chkRepPrefix3.Checked = False
        chkRepPrefix4.Checked = False

        ' These Aadhaar boxes are separate from txtAdharCardNumber, which was cleared above.
        txtAadharId.Text = ""
        txtAadharName.Text = ""
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' The button stays disabled only while SaveForm49A runs. It is enabled again after the
        ' call returns.
        btnSave.Enabled = False
        SaveForm49A()
        btnSave.Enabled = True

    End Sub
    ''' <summary>
    ''' Unlike choosing a pending applicant, this keeps nothing: place and verify date are both left
    ''' blank.
    ''' </summary>
    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click
        ResetForm()

    End Sub
    ''' <summary>
    ''' Writes Form49A_NSDL-1.pdf for page 1 into a temp folder named after this computer. Machines
    ''' sharing the program folder therefore get separate output files.
    ''' </summary>
    Private Sub PopulatePANPDF1()
        If Directory.Exists(Application.StartupPath & "\Temp\" & My.Computer.Name & "-1") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\Temp\" & My.Computer.Name & "-1")
        End If
        ' Source pdf path 

        Dim pdfTemplate As String

        ' Preprinted selects Form49A_Blank.pdf, otherwise Form49A_NSDL.pdf is used, which is the
        ' same file btnBlankForm opens. The coordinates below are the same for either template.
        If chkPreprinted.Checked = True Then
            pdfTemplate = Application.StartupPath & "\Reports\Form49A_Blank.pdf"
        Else
            pdfTemplate = Application.StartupPath & "\Reports\Form49A_NSDL.pdf"
        End If

        Dim newFile As String = Application.StartupPath & "\Temp\" & My.Computer.Name & "-1\Form49A_NSDL-1.pdf"
        ' The old output is deleted before it is rewritten. No error handler is active yet, so if
        ' the file is locked, the error goes back to the caller.
        If IO.File.Exists(newFile) = True Then
            My.Computer.FileSystem.DeleteFile(newFile)
        End If
        ' Reader and PdfStamper instance 
        Dim reader As PdfReader = New PdfReader(pdfTemplate)

        ' Create Document instance. 
        Dim _doc As New Document(reader.GetPageSizeWithRotation(1))
        ' Create OutputStream instance. 
        Dim _outStream As New FileStream(newFile, FileMode.Create, FileAccess.Write)
        ' Create PDFWriter instance. 
        Dim writer As PdfWriter = PdfWriter.GetInstance(_doc, _outStream)
        ' Open the document. 
        _doc.Open()

        ' Create BaseFont instance.
        Dim fontBold As BaseFont = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED)
        ' Create ContentByte instance. 
        Dim cb As PdfContentByte = writer.DirectContent

        Dim strPAN As String

        ' Only page 1 of the template is imported, placed at the origin. Everything drawn after it
        ' lies on top of the template.
        Dim importedPage As PdfImportedPage = writer.GetImportedPage(reader, 1)
        cb.AddTemplate(importedPage, 0, 0)
        ' From here on, failed drawing steps are skipped. The page may come out partly filled, but
        ' the closing calls at the end still run.
        On Error Resume Next
        ' Start writing the text 
        cb.SetColorFill(BaseColor.BLACK)
        cb.SetFontAndSize(fontBold, 10)
        cb.BeginText()
        cb.SetFontAndSize(fontBold, 10)
        strPAN = txtAreaCode.Text
        ' A spacing of 20 points spreads the short code strings across their printed cells. PDF
        ' coordinates are points measured from the page's bottom-left corner, so y 710 lies near
        ' the top.
        cb.SetCharacterSpacing(20)
        cb.ShowTextAligned(Element.ALIGN_BASELINE, strPAN, 125, 710, 0)


        cb.SetFontAndSize(fontBold, 10)
        strPAN = txtAOType.Text
        cb.SetCharacterSpacing(20)
        cb.ShowTextAligned(Element.ALIGN_BASELINE, strPAN, 210, 710, 0)

        cb.SetFontAndSize(fontBold, 10)
        strPAN = txtRangeCode.Text
        cb.SetCharacterSpacing(20)
        cb.ShowTextAligned(Element.ALIGN_BASELINE, strPAN, 270, 710, 0)

        cb.SetFontAndSize(fontBold, 10)
        strPAN = txtAONo.Text
        cb.SetCharacterSpacing(20)
        cb.ShowTextAligned(Element.ALIGN_BASELINE, strPAN, 350, 710, 0)

        ' The one tick image is moved and then added for each checked box. Each AddImage uses the
        ' position set just before it.
        If chkPrefix1.Checked = True Then   'Mr,
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(195, 623)
            cb.AddImage(img)
        End If
        If chkPrefix2.Checked = True Then   'Ms.,
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(248, 623)
            cb.AddImage(img)
        End If
        If chkPrefix3.Checked = True Then   'M/s.,
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(298, 623)
            cb.AddImage(img)
        End If
        If chkPrefix4.Checked = True Then
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(353, 623)
            cb.AddImage(img)
        End If

        'Last Name
        Dim iXpos As Int16 = 198
        Dim iCount As Int16
        Dim strChar As String
        Dim iLength As Int16

        ' 25 cells per name row. Mid$ past the end returns "", so a short name leaves its trailing
        ' cells blank, and anything after 25 characters is not printed.
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(txtLastName.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 605, 0)
            iXpos = iXpos + 14.5
        Next

        'First Name
        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(txtFirstName.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 590, 0)
            iXpos = iXpos + 14.5
        Next

        'Middle Name
        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(txtMiddleName.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 575, 0)
            iXpos = iXpos + 14.5
        Next

        If Not txtAbbreviation.Text Is Nothing Then
            ' Text over 37 characters runs on to a second row at y 527, starting with character
            ' 38. A 50-character abbreviation prints 37 characters on the first row and 13 on the
            ' second. Anything past 74 characters is not printed.
            If txtAbbreviation.Text.Length > 37 Then
                'Abbreviations
                iXpos = 51
                iLength = 37
                For iCount = 1 To iLength
                    cb.SetFontAndSize(fontBold, 10)
                    strChar = Mid$(Strings.Left(txtAbbreviation.Text.ToUpper, 37), iCount, 1)
                    cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 543, 0)
                    iXpos = iXpos + 14.5
                Next

                iXpos = 51
                iLength = 37
                For iCount = 1 To iLength
                    cb.SetFontAndSize(fontBold, 10)
                    ' The offset 37 + iCount continues from where the first row stopped.
                    strChar = Mid$(txtAbbreviation.Text.ToUpper, (37 + iCount), 1)
                    cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 527, 0)
                    iXpos = iXpos + 14.5
                Next
            Else
                'Abbreviations
                iXpos = 51
                iLength = 37
                For iCount = 1 To iLength
                    cb.SetFontAndSize(fontBold, 10)
                    strChar = Mid$(Strings.Left(txtAbbreviation.Text.ToUpper, 37), iCount, 1)
                    cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 543, 0)
                    iXpos = iXpos + 14.5
                Next
            End If
        End If
        '<-------Other Name Yes
        If chkOtherNameYes.Checked = True Then    'Yes
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(251, 510)
            cb.AddImage(img)
        End If
        ''<-------Other Name No
        If chkOtherNameNo.Checked = True Then    'No
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(310, 510)
            cb.AddImage(img)
        End If

        If chkOtherPrefix1.Checked = True Then   'Mr,
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(195, 483)
            cb.AddImage(img)
        End If
        If chkOtherPrefix2.Checked = True Then   'Ms.,
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(248, 483)
            cb.AddImage(img)
        End If
        If chkOtherPrefix3.Checked = True Then   'M/s.,
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(298, 483)
            cb.AddImage(img)
        End If
        If chkOtherPrefix4.Checked = True Then
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(353, 483)
            cb.AddImage(img)
        End If

        ' The other-name rows sit at y 468, 453 and 438, 15 points apart, and use the same 25-cell
        ' layout as the main name.
        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(Me.txtOthLastName.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 468, 0)
            iXpos = iXpos + 14.5
        Next

        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(Me.txtOthFirstName.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 453, 0)
            iXpos = iXpos + 14.5
        Next

        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(Me.txtOthMiddleName.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 438, 0)
            iXpos = iXpos + 14.5
        Next

        'Sex
        If chkSexMale.Checked = True Then   'Male
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(215, 420)
            cb.AddImage(img)
        End If
        If chkSexFemale.Checked = True Then   'Female
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(270, 420)
            cb.AddImage(img)
        End If
        If chkTransgender.Checked = True Then   'Trans-Gender
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(335, 420)
            cb.AddImage(img)

        End If

        'DOB set ------------------
        If IsDate(mskDOB.Text) Then
            iXpos = 51
            For iCount = 1 To 2
                cb.SetFontAndSize(fontBold, 10)
                strChar = Mid$(Strings.Left(mskDOB.Text.ToUpper, 2), iCount, 1)
                cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 375, 0)
                iXpos = iXpos + 13
            Next

            iXpos = iXpos + 13
            For iCount = 1 To 2
                cb.SetFontAndSize(fontBold, 10)
                strChar = Mid$(mskDOB.Text, 3 + iCount, 1)
                cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 375, 0)
                iXpos = iXpos + 13
            Next
            iXpos = iXpos + 16
            For iCount = 1 To 4
                cb.SetFontAndSize(fontBold, 10)
                strChar = Mid$(mskDOB.Text, 6 + iCount, 1)
                cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 375, 0)
                iXpos = iXpos + 14
            Next
        End If

        'Single parent
        If chkMotherIsSingleParentYes.Checked = True Then
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(50, 335)
            cb.AddImage(img)
        End If
        If chkMotherIsSingleParentNo.Checked = True Then
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(82, 335)
            cb.AddImage(img)
        End If

        'Father's Last Name
        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(txtFatherLastName.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 296, 0)
            iXpos = iXpos + 14.5
        Next

        'Father's First Name
        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(txtFatherFirstName.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 283, 0)
            iXpos = iXpos + 14.5
        Next

        'Father's Middle Name
        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(txtFatherMiddleName.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 268, 0)
            iXpos = iXpos + 14.5
        Next

        'Mother's Last Name
        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(txtMotherLastName.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 240, 0)
            iXpos = iXpos + 14.5
        Next

        'Mother's First Name
        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(txtMotherFirstName.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 225, 0)
            iXpos = iXpos + 14.5
        Next


        'Mother's Middle Name
        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(txtMotherMiddleName.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 210, 0)
            iXpos = iXpos + 14.5
        Next


        'Father's Prefix
        If chkFathersName.Checked = True Then
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(50, 185)
            cb.AddImage(img)
        End If
        'Mother's Prefix
        If chkMothersName.Checked = True Then
            cb.SetFontAndSize(fontBold, 10)
            img.SetAbsolutePosition(136, 185)
            cb.AddImage(img)
        End If


        'Res Adddress Flat No
        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(txtResFlat.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 120, 0)
            iXpos = iXpos + 14.5
        Next

        'Res Premises
        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(txtResPremises.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 105, 0)
            iXpos = iXpos + 14.5
        Next


        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(txtResPO.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 90, 0)
            iXpos = iXpos + 14.5
        Next


        'Taluka
        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(txtResTaluka.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 75, 0)
            iXpos = iXpos + 14.5
        Next

        'District
        iXpos = 198
        iLength = 25
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(txtResDist.Text.ToUpper, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 60, 0)
            iXpos = iXpos + 14.5
        Next


        iXpos = 51
        cb.SetFontAndSize(fontBold, 10)

        ' Spacing returns to 0 so the state prints as normal running text. The per-character loops
        ' above were not affected by the wider spacing, because each of their calls draws a single
        ' character.
        cb.SetCharacterSpacing(0)

        'State'
        strPAN = txtResState.Text.ToUpper
        cb.ShowTextAligned(Element.ALIGN_BASELINE, strPAN, iXpos, 30, 0)


        'PIN
        iXpos = 248
        iLength = 6
        For iCount = 1 To iLength
            cb.SetFontAndSize(fontBold, 10)
            strChar = Mid$(txtResPIN.Text, iCount, 1)
            cb.ShowTextAligned(Element.ALIGN_BASELINE, strChar, iXpos, 30, 0)
            iXpos = iXpos + 14.5
        Next

        ' 332 + 14.5 rounds to 346, which is where "INDIA" is drawn. The country is the same fixed
        ' text whatever address was entered.
        iXpos = iXpos + 14.5
        cb.SetFontAndSize(fontBold, 10)

        cb.SetCharacterSpacing(0)

        'Country '
        strPAN = "INDIA"
        cb.ShowTextAligned(Element.ALIGN_BASELINE, strPAN, iXpos, 30, 0)


        ' The text block is ended before the document closes, which writes the page. The output
        ' stream and the template reader are released only after that.
        cb.EndText()
        _doc.Close()
        _outStream.Close()
        reader.Close()
    End Sub
End Class
