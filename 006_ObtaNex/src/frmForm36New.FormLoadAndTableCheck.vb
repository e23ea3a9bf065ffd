' Prepares the Form 36 entry window when it opens: it makes sure the TDS_Form36New table exists,
' copies the appellant details from the open assessee index window into the fields, then calls
' LoadForm36 and reads the saved print margins. The table check runs during load before any field
' is filled. It has one SQL Server branch that looks the table up in sys.Tables before creating
' it, and one MySQL branch that relies on CREATE TABLE IF NOT EXISTS. The form depends on shared
' state held elsewhere, such as MDIParent1, frmAssesseeIndex, strAssesseeName, blnIsMySql and
' blnMarginCHange, so those must be set before the form is shown. The shared button image is also
' put back on the save button when the mouse leaves it.
Partial Public Class frmForm36New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole setup in one pass, and the order matters: the table check comes before the
    ''' fields are filled, LoadForm36 comes after the defaults, and the margin flag is reset last.
    ''' </summary>
    Private Sub frmForm36New_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim nLeft, nTop As Int16

        ' With Resume Next in force, any failing statement below is skipped and loading carries on
        ' with the next one, so a problem reading one value from the index form leaves that field
        ' as it was instead of stopping the load.
        On Error Resume Next

        ' The form and both panels take their background from the index form's button image,
        ' stretched to fill them.
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        pnlMain.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        pnlMain.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        ' Called before any field is filled, so the table exists before LoadForm36 is called.
        CheckForm36()
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' The appellant name, the signatory name and the caption suffix all come from
        ' strAssesseeName, while PAN, TAN, state, pincode, phone and email are copied straight
        ' from the index form.
        txtAppellant.Text = strAssesseeName
        txtAppellantName.Text = strAssesseeName
        txtAppellantPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtAppellantTAN.Text = frmAssesseeIndex.txtTAN.Text
        ' The address is rebuilt from empty each time. Each non-empty part among flat, premises,
        ' road, area, city and district is appended in that order, with a comma and space only
        ' between parts, so blank parts leave no stray separators. For example, flat 12, an empty
        ' premises, road MG Road and city Pune give 12, MG Road, Pune.
        txtAppellantAddress.Text = ""
        If frmAssesseeIndex.txtFlat.Text <> "" Then
            txtAppellantAddress.Text = frmAssesseeIndex.txtFlat.Text
        End If
        If frmAssesseeIndex.txtPremises.Text <> "" Then
            If txtAppellantAddress.Text = "" Then
                txtAppellantAddress.Text = frmAssesseeIndex.txtPremises.Text
            Else
                txtAppellantAddress.Text = txtAppellantAddress.Text & ", " & frmAssesseeIndex.txtPremises.Text
            End If
        End If
        If frmAssesseeIndex.txtRoad.Text <> "" Then
            If txtAppellantAddress.Text = "" Then
                txtAppellantAddress.Text = frmAssesseeIndex.txtRoad.Text
            Else
                txtAppellantAddress.Text = txtAppellantAddress.Text & ", " & frmAssesseeIndex.txtRoad.Text
            End If
        End If
        If frmAssesseeIndex.txtArea.Text <> "" Then
            If txtAppellantAddress.Text = "" Then
                txtAppellantAddress.Text = frmAssesseeIndex.txtArea.Text
            Else
                txtAppellantAddress.Text = txtAppellantAddress.Text & ", " & frmAssesseeIndex.txtArea.Text
            End If
        End If
        If frmAssesseeIndex.txtCity.Text <> "" Then
            If txtAppellantAddress.Text = "" Then
                txtAppellantAddress.Text = frmAssesseeIndex.txtCity.Text
            Else
                txtAppellantAddress.Text = txtAppellantAddress.Text & ", " & frmAssesseeIndex.txtCity.Text
            End If
        End If
        If frmAssesseeIndex.txtDistrict.Text <> "" Then
            If txtAppellantAddress.Text = "" Then
                txtAppellantAddress.Text = frmAssesseeIndex.txtDistrict.Text
            Else
                txtAppellantAddress.Text = txtAppellantAddress.Text & ", " & frmAssesseeIndex.txtDistrict.Text
            End If
        End If
        cboAppellantState.Text = frmAssesseeIndex.cboState.Text
        txtAppellantPincode.Text = frmAssesseeIndex.mskPIN.Text
        txtAppellantPhoneMobile.Text = frmAssesseeIndex.txtMobile1.Text
        txtAppellantEmail.Text = frmAssesseeIndex.txtEmail1.Text

        lblFY.Text = frmAssesseeIndex.cboFY.Text
        txtSignatoryName.Text = strAssesseeName
        ' Defaults to today with a two-digit day and month and a four-digit year, so the fifth of
        ' March is written 05/03/ followed by the year.
        mskVerificationDate.Text = Date.Today.ToString("dd/MM/yyyy")

        ' Runs after the defaults above are set, so anything it writes into the same fields
        ' replaces them.
        Call LoadForm36()

        ' Margins for this form are looked up under the key Form36New. Both Int16 values start at
        ' 0, so they show 0 unless GetMargin sets them. They are widened with CInt and shown as
        ' text, so 15 becomes 15.
        Report.GetMargin("Form36New", nLeft, nTop)
        txtLeft.Text = CStr(CInt(nLeft))
        txtTop.Text = CStr(CInt(nTop))

        ' Cleared after the margin boxes are filled, so the form finishes loading with the margins
        ' marked unchanged, whatever the filling above did to the flag.
        blnMarginCHange = False
        ' Appends a dash and the assessee name to the existing caption, so a caption of Form 36
        ' becomes Form 36- followed by the name.
        Me.Text = Me.Text & "- " & strAssesseeName

ProcExit:
        Exit Sub
ErrHandler:
        ' Shows the error text with the form and routine name, then leaves through ProcExit.
        MsgBox("Error at frmForm36New : frmForm36New_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ProcExit
    End Sub

    ''' <summary>
    ''' Creates this form's storage table when it is missing, choosing the SQL dialect by
    ''' blnIsMySql. Every column except ID and AssesseeNo is text, including the amounts and dates.
    ''' </summary>
    Private Sub CheckForm36()
        ' Any failure, such as a failed connection or a rejected statement, jumps to ErrHandler,
        ' which reports it and exits without retrying.
        On Error GoTo ErrHandler

        Call CheckDatabaseConnection()

        Dim strSQL As String
        Dim rsData As SqlClient.SqlDataReader
        Dim strTbFo36 As String = "TDS_Form36New"

        ' On SQL Server the table is first looked up by name in sys.Tables. Finding any row means
        ' it already exists, so the reader is closed and nothing is created.
        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & strTbFo36 & "'"
            rsData = GetReader(strSQL)
            If rsData.HasRows = True Then
                rsData.Close()
                Exit Sub
            End If
            ' The reader is closed on both paths, and here that happens before RunSql sends the
            ' create statement.
            rsData.Close()

            ' ID is an identity column that starts at 1, steps by 1 and serves as the clustered
            ' primary key. Most text columns are nvarchar(max), while FY, both pincodes,
            ' DelayInFiling and both payment dates are limited to 10 characters.
            strSQL = "CREATE TABLE [dbo].[" & strTbFo36 & "](" &
                "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                "[AssesseeNo] [bigint] NULL," &
                "[FY] [nvarchar](10) NULL," &
                "[Tribunal] [nvarchar](max) NULL," &
                "[AppealNo] [nvarchar](50) NULL," &
                "[AppealDateYear] [nvarchar](50) NULL," &
                "[Appealant] [nvarchar](max) NULL," &
                "[Respondant] [nvarchar](max) NULL," &
                "[AppellantName] [nvarchar](max) NULL," &
                "[AppellantDesignation] [nvarchar](max) NULL," &
                "[AppellantPAN] [nvarchar](max) NULL," &
                "[AppellantTAN] [nvarchar](max) NULL," &
                "[AppellantAddress] [nvarchar](max) NULL," &
                "[AppellantState] [nvarchar](max) NULL," &
                "[AppellantPincode] [nvarchar](10) NULL," &
                "[AppellantPhoneMobile] [nvarchar](max) NULL," &
                "[AppellantEmail] [nvarchar](max) NULL," &
                "[RespondentName] [nvarchar](max) NULL," &
                "[RespondentDesignation] [nvarchar](max) NULL," &
                "[RespondentPAN] [nvarchar](max) NULL," &
                "[RespondentTAN] [nvarchar](max) NULL," &
                "[RespondentAddress] [nvarchar](max) NULL," &
                "[RespondentState] [nvarchar](max) NULL," &
                "[RespondentPincode] [nvarchar](10) NULL," &
                "[RespondentPhoneMobile] [nvarchar](max) NULL," &
                "[RespondentEmail] [nvarchar](max) NULL," &
                "[AYInConnectionWithAppeal] [nvarchar](max) NULL," &
                "[AppealTotalIncomeDeclared] [nvarchar](max) NULL," &
                "[AppealSectionOrderPassed] [nvarchar](max) NULL," &
                "[AppealDateOfOrder] [nvarchar](max) NULL," &
                "[AppealDateOfService] [nvarchar](max) NULL," &
                "[AppealITAuthPassingOrder] [nvarchar](max) NULL," &
                "[AppealStateDistrictOfAO] [nvarchar](max) NULL," &
                "[SectionOrgOrderPassed] [nvarchar](max) NULL," &
                "[AmtDisputTotalIncomeComputedByAO] [nvarchar](max) NULL," &
                "[AmtDisputTotalAmtAddOrDisallow] [nvarchar](max) NULL," &
                "[AmtDisputAmtDisputedInAppeal] [nvarchar](max) NULL," &
                "[AmtDisputTotalAmtOfPenaltyImposed] [nvarchar](max) NULL," &
                "[AmtDisputAmtOfPenaltyDisputed] [nvarchar](max) NULL," &
                "[AmtDisputOtherAmtDisputed] [nvarchar](max) NULL," &
                "[GroundsOfAppeal1] [nvarchar](max) NULL," &
                "[TaxEffect1] [nvarchar](max) NULL," &
                "[GroundsOfAppeal2] [nvarchar](max) NULL," &
                "[TaxEffect2] [nvarchar](max) NULL," &
                "[GroundsOfAppeal3] [nvarchar](max) NULL," &
                "[TaxEffect3] [nvarchar](max) NULL," &
                "[TotalTaxEffect] [nvarchar](max) NULL," &
                "[DelayInFiling] [nvarchar](10) NULL," &
                "[BSRCode1] [nvarchar](max) NULL," &
                "[DateOfPayment1] [nvarchar](10) NULL," &
                "[ChallanNo1] [nvarchar](max) NULL," &
                "[ChallanAmt1] [nvarchar](max) NULL," &
                "[BSRCode2] [nvarchar](max) NULL," &
                "[DateOfPayment2] [nvarchar](10) NULL," &
                "[ChallanNo2] [nvarchar](max) NULL," &
                "[ChallanAmt2] [nvarchar](max) NULL," &
                "[SignatoryName] [nvarchar](max) NULL," &
                "[SignatoryDesignation] [nvarchar](max) NULL," &
                "[NameOfAuthRepresentative] [nvarchar](max) NULL," &
                "[AuthRepresentativeDesignation] [nvarchar](max) NULL," &
                "[Place] [nvarchar](max) NULL," &
                "[VerificationDate] [nvarchar](max) NULL," &
                "CONSTRAINT [PK_TDS_Form36New] PRIMARY KEY CLUSTERED ([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, " &
                "IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            Call RunSql(strSQL)
        Else
            ' MySQL needs no separate lookup, because IF NOT EXISTS makes the statement do nothing
            ' when the table is already there. ID auto-increments as the primary key. The wide
            ' text columns are capped at 300 characters here instead of max, so a value that fits
            ' on SQL Server may not fit on MySQL.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTbFo36 & "(" &
                "ID bigint NOT NULL AUTO_INCREMENT," &
                "AssesseeNo bigint NULL," &
                "FY nvarchar(10) NULL," &
                "Tribunal nvarchar(300) NULL," &
                "AppealNo nvarchar(50) NULL," &
                "AppealDateYear nvarchar(50) NULL," &
                "Appealant nvarchar(300) NULL," &
                "Respondant nvarchar(300) NULL," &
                "AppellantName nvarchar(300) NULL," &
                "AppellantDesignation nvarchar(300) NULL," &
                "AppellantPAN nvarchar(300) NULL," &
                "AppellantTAN nvarchar(300) NULL," &
                "AppellantAddress nvarchar(300) NULL," &
                "AppellantState nvarchar(300) NULL," &
                "AppellantPincode nvarchar(10) NULL," &
                "AppellantPhoneMobile nvarchar(300) NULL," &
                "AppellantEmail nvarchar(300) NULL," &
                "RespondentName nvarchar(300) NULL," &
                "RespondentDesignation nvarchar(300) NULL," &
                "RespondentPAN nvarchar(300) NULL," &
                "RespondentTAN nvarchar(300) NULL," &
                "RespondentAddress nvarchar(300) NULL," &
                "RespondentState nvarchar(300) NULL," &
                "RespondentPincode nvarchar(10) NULL," &
                "RespondentPhoneMobile nvarchar(300) NULL," &
                "RespondentEmail nvarchar(300) NULL," &
                "AYInConnectionWithAppeal nvarchar(300) NULL," &
                "AppealTotalIncomeDeclared nvarchar(300) NULL," &
                "AppealSectionOrderPassed nvarchar(300) NULL," &
                "AppealDateOfOrder nvarchar(300) NULL," &
                "AppealDateOfService nvarchar(300) NULL," &
                "AppealITAuthPassingOrder nvarchar(300) NULL," &
                "AppealStateDistrictOfAO nvarchar(300) NULL," &
                "SectionOrgOrderPassed nvarchar(300) NULL," &
                "AmtDisputTotalIncomeComputedByAO nvarchar(300) NULL," &
                "AmtDisputTotalAmtAddOrDisallow nvarchar(300) NULL," &
                "AmtDisputAmtDisputedInAppeal nvarchar(300) NULL," &
                "AmtDisputTotalAmtOfPenaltyImposed nvarchar(300) NULL," &
                "AmtDisputAmtOfPenaltyDisputed nvarchar(300) NULL," &
                "AmtDisputOtherAmtDisputed nvarchar(300) NULL," &
                "GroundsOfAppeal1 nvarchar(300) NULL," &
                "TaxEffect1 nvarchar(300) NULL," &
                "GroundsOfAppeal2 nvarchar(300) NULL," &
                "TaxEffect2 nvarchar(300) NULL," &
                "GroundsOfAppeal3 nvarchar(300) NULL," &
                "TaxEffect3 nvarchar(300) NULL," &
                "TotalTaxEffect nvarchar(300) NULL," &
                "DelayInFiling nvarchar(10) NULL," &
                "BSRCode1 nvarchar(300) NULL," &
                "DateOfPayment1 nvarchar(10) NULL," &
                "ChallanNo1 nvarchar(300) NULL," &
                "ChallanAmt1 nvarchar(300) NULL," &
                "BSRCode2 nvarchar(300) NULL," &
                "DateOfPayment2 nvarchar(10) NULL," &
                "ChallanNo2 nvarchar(300) NULL," &
                "ChallanAmt2 nvarchar(300) NULL," &
                "SignatoryName nvarchar(300) NULL," &
                "SignatoryDesignation nvarchar(300) NULL," &
                "NameOfAuthRepresentative nvarchar(300) NULL," &
                "AuthRepresentativeDesignation nvarchar(300) NULL," &
                "Place nvarchar(300) NULL," &
                "VerificationDate nvarchar(300) NULL ," &
                "PRIMARY KEY (`ID`));"

            Call RunSql(strSQL)
        End If
ProcExit:
        Exit Sub
ErrHandler:
        ' Reports the error and returns through ProcExit. Control then goes back to the load
        ' routine, which still fills the fields even if the table could not be created.
        MsgBox("Error at frmForm36New: CheckForm36New" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ProcExit
    End Sub

    ''' <summary>
    ''' Puts the shared index-form button image back on Save when the pointer leaves it, so any
    ''' image the button shows while hovered does not stay.
    ''' </summary>
    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
End Class
