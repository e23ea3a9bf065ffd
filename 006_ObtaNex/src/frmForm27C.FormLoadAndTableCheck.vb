' Prepares the Form 27C screen by copying the assessee's details, look and financial year from
' frmAssesseeIndex into this form's fields. On load it first makes sure the TDS_Form27C table
' exists through checkForm27C. It then fills the year labels, buyer and contact fields, today's
' dates and the saved print margins. For SQL Server, checkForm27C looks the table up in sys.Tables
' and creates it only when no row comes back. For MySQL, it sends a CREATE TABLE IF NOT EXISTS
' statement. In both routines any error shows a message box naming the routine and leaves it
' early.
Imports System.Data.SqlClient

Partial Public Class frmForm27C
    Inherits System.Windows.Forms.Form

    Private Sub frmForm27C_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any failure jumps to Err_Handler, so every statement after the failing one is skipped;
        ' fields further down the method then stay empty.
        On Error GoTo Err_Handler
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        Dim j As FarPoint.Win.Spread.InputMap
        j = New FarPoint.Win.Spread.InputMap

        ' The table check runs before any field is filled.
        checkForm27C()
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' The assessment year is built from characters 5 to 8 of the FY text plus one: "2023-2024"
        ' gives "2024" and 2025, so the label shows "2024-2025". FY text shorter than nine
        ' characters makes Substring throw, which goes to the error handler.
        lblAY.Text = lblFY.Text.Substring(5, 4) & "-" & (Val(lblFY.Text.Substring(5, 4)) + 1).ToString
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnFillFromAssesseeIndex.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' The buyer defaults to the assessee currently open in the index form.
        txtBuyerName.Text = strAssesseeName
        txtBuyerPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtRoad.Text = frmAssesseeIndex.txtRoad.Text
        txtArea.Text = frmAssesseeIndex.txtArea.Text
        txtCity.Text = frmAssesseeIndex.txtCity.Text
        cboState.Text = frmAssesseeIndex.cboState.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtTelephone.Text = frmAssesseeIndex.txtPhone1.Text
        txtSTD.Text = frmAssesseeIndex.txtSTD1.Text
        ' Both STD boxes get the assessee's first STD code.
        txtSTD1.Text = frmAssesseeIndex.txtSTD1.Text
        txtMobNo.Text = frmAssesseeIndex.txtMobile1.Text

        txtPlaceInVerification.Text = frmAssesseeIndex.txtCity.Text
        ' The four date boxes get today's date as dd/MM/yyyy text, the same ten characters the
        ' nvarchar(10) date columns hold.
        mskDateInVerification.Text = Date.Today.ToString("dd/MM/yyyy")
        txtPlace1.Text = frmAssesseeIndex.txtCity.Text
        mskDate1.Text = Date.Today.ToString("dd/MM/yyyy")
        mskDebetingDate.Text = Date.Today.ToString("dd/MM/yyyy")
        mskDeclerationDate.Text = Date.Today.ToString("dd/MM/yyyy")

        FillCombo()

        ' GetMargin gets these two variables for the "Form27C" margins; if it does not set them
        ' they stay 0.
        Dim lngLeft As Short
        Dim lngTop As Short
        GetMargin("Form27C", lngLeft, lngTop)
        txtLeft.Text = CInt(lngLeft)
        txtTop.Text = CInt(lngTop)

        ' The flag is cleared only after txtLeft and txtTop are set, so any value it took while
        ' those boxes were filled is discarded.
        blnMarginChange = False

        Me.Text = Me.Text & "- " & strAssesseeName
Exit_Handler:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmForm27C : frmForm27C_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub


    ''' <summary>
    ''' Creates the TDS_Form27C table when it is missing and leaves an existing one untouched.
    ''' Columns are named after this form's controls, with dates kept as text.
    ''' </summary>
    Private Sub checkForm27C()
        On Error GoTo checkForm27C_Error

        Dim strSQL As String
        Dim strTableName As String
        strTableName = "TDS_Form27C"
        ' blnIsMySql chooses between the SQL Server check-then-create path and the single MySQL
        ' statement.
        If blnIsMySql = False Then
            CheckDatabaseConnection()
            ' The table counts as present if sys.Tables returns any row with this exact name in
            ' the connected database.
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim cmd As New SqlCommand(strSQL, cnTPTDS)
            Dim dr As SqlDataReader
            dr = cmd.ExecuteReader
            If dr.HasRows = True Then
                ' The reader is closed on both branches before another command runs on cnTPTDS,
                ' since a connection with an open SqlDataReader cannot run another command unless
                ' multiple active result sets are enabled.
                dr.Close()
                cmd = Nothing
            Else
                dr.Close()
                cmd = Nothing

                ' ID is an IDENTITY(1,1) clustered primary key, so rows get their numbers from the
                ' server. AssesseeNo and FY are the only columns not named after a control.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[FY] [nvarchar](10) NULL,[txtBuyerName] [nvarchar](150) NULL,[txtBuyerPAN] [nvarchar](10) NULL,[txtFlat] [nvarchar](100) NULL,[txtPremises] [nvarchar](100) NULL,[txtStatus] [nvarchar](100) NULL,[txtRoad] [nvarchar](100) NULL,[txtArea] [nvarchar](100) NULL,[txtWard] [nvarchar](100) NULL,[txtAreaCode] [nvarchar](10) NULL,[txtAOType] [nvarchar](10) NULL,[txtRangeCode] [nvarchar](10) NULL,[txtAONo] [nvarchar](10) NULL,[txtCity] [nvarchar](100) NULL,[cboState] [nvarchar](100) NULL,[txtPIN] [nvarchar](10) NULL,[txtAY] [nvarchar](10) NULL,[txtEmail] [nvarchar](150) NULL,[txtSTD] [nvarchar](10) NULL,[txtTelephone] [nvarchar](50) NULL,[txtMobNo] [nvarchar](50) NULL,[txtPresentWard] [nvarchar](50) NULL,[txtPreAreaCode] [nvarchar](10) NULL,[txtPreAOType] [nvarchar](10) NULL,[txtPreRangeCode] [nvarchar](10) NULL,[txtPreAONo] [nvarchar](10) NULL,[txtComitioner] [nvarchar](150) NULL,[txtBussNature] [nvarchar](200) NULL,[chk1] [tinyint] NULL,[chk2] [tinyint] NULL,[txtGoodsNature] [nvarchar](max) NULL,[txtVerName] [nvarchar](150) NULL,[txtPlaceInVerification] [nvarchar](50) NULL,[mskDateInVerification] [nvarchar](10) NULL,[txtSellerName] [nvarchar](150) NULL,[txtSellerPAN] [nvarchar](20) NULL,[txtSellerAdd] [nvarchar](max) NULL,[txtSellerTAN] [nvarchar](20) NULL,[txtEmail1] [nvarchar](max) NULL,[txtStatus1] [nvarchar](50) NULL,[txtSTD1] [nvarchar](10) NULL,[txtTelephone1] [nvarchar](50) NULL,[txtMob1] [nvarchar](50) NULL,[mskDeclerationDate] [nvarchar](10) NULL,[mskDebetingDate] [nvarchar](10) NULL,[txtComitioner1] [nvarchar](max) NULL,[txtPlace1] [nvarchar](50) NULL,[mskDate1] [nvarchar](10) NULL,CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED " &
                "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery()
            End If
        Else
            ' IF NOT EXISTS makes this safe to repeat, so no lookup comes first. Columns declared
            ' nvarchar(max) on SQL Server are nvarchar(1000) here.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "" & "(ID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,FY nvarchar(10) NULL,txtBuyerName nvarchar(150) NULL,txtBuyerPAN nvarchar(10) NULL,txtFlat nvarchar(100) NULL,txtPremises nvarchar(100) NULL,txtStatus nvarchar(100) NULL,txtRoad nvarchar(100) NULL,txtArea nvarchar(100) NULL,txtWard nvarchar(100) NULL,txtAreaCode nvarchar(10) NULL,txtAOType nvarchar(10) NULL,txtRangeCode nvarchar(10) NULL,txtAONo nvarchar(10) NULL,txtCity nvarchar(100) NULL,cboState nvarchar(100) NULL,txtPIN nvarchar(10) NULL,txtAY nvarchar(10) NULL,txtEmail nvarchar(150) NULL,txtSTD nvarchar(10) NULL,txtTelephone nvarchar(50) NULL,txtMobNo nvarchar(50) NULL,txtPresentWard nvarchar(50) NULL,txtPreAreaCode nvarchar(10) NULL,txtPreAOType nvarchar(10) NULL,txtPreRangeCode " &
                                    "nvarchar(10) NULL,txtPreAONo nvarchar(10) NULL,txtComitioner nvarchar(150) NULL,txtBussNature nvarchar(200) NULL,chk1 tinyint NULL,chk2 tinyint NULL,txtGoodsNature nvarchar(1000) NULL,txtVerName nvarchar(150) NULL,txtPlaceInVerification nvarchar(50) NULL,mskDateInVerification nvarchar(10) NULL,txtSellerName nvarchar(150) NULL,txtSellerPAN nvarchar(20) NULL,txtSellerAdd nvarchar(1000) NULL,txtSellerTAN nvarchar(20) NULL,txtEmail1 nvarchar(1000) NULL,txtStatus1 nvarchar(50) NULL,txtSTD1 nvarchar(10) NULL,txtTelephone1 nvarchar(50) NULL,txtMob1 nvarchar(50) NULL,mskDeclerationDate nvarchar(10) NULL,mskDebetingDate " &
                                    "nvarchar(10) NULL,txtComitioner1 nvarchar(1000) NULL,txtPlace1 nvarchar(50) NULL,mskDate1 nvarchar(10) NULL ,PRIMARY KEY (`ID`));"
            ' This statement goes through RunSqlResumeNext, not through a command on cnTPTDS.
            RunSqlResumeNext(strSQL)

        End If
Exit_Handler:
        Exit Sub
checkForm27C_Error:

        ' A failed check or create shows this message and returns, and the form keeps loading
        ' without the table.
        MsgBox("Error at frmForm27C: checkForm27C " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler

    End Sub

End Class
