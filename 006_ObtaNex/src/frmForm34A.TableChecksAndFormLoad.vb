' Makes sure three database tables for this form exist, and fills the form's text fields from the
' saved row for the current assessee and financial year. blnIsMySql picks the SQL dialect. On SQL
' Server, each table is looked up in sys.Tables and created only when missing. On MySQL, CREATE
' TABLE IF NOT EXISTS is sent directly, without a lookup. LoadForm34A selects from TDS_Form34A, so
' CheckForm34A has to have created that table before a load can find anything. Every method
' reports a failure in a message box and then exits, instead of raising the error to its caller.
Imports System.Data.SqlClient
Partial Public Class frmForm34A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ensures TDS_Form34AsprPerticular9 exists. The table holds AssesseeNo, FY, SrNo, seven AY
    ''' text columns and seven Amount columns, and defines no key. Nothing happens when the table is
    ''' already present.
    ''' </summary>
    Private Sub ChecksprPerticular9()
        ' Any error, including one from CheckDatabaseConnection or from the CREATE, jumps to
        ' err_Renamed, so no error leaves this method.
        On Error GoTo err_Renamed
        CheckDatabaseConnection()

        Dim s As String
        Dim Str As String
        Dim TblName As String = "TDS_Form34AsprPerticular9"
        Dim rstData As SqlDataReader
        ' Each dialect has its own path, because only the SQL Server path needs a separate
        ' existence query before creating the table.
        If blnIsMySql = False Then
            ' The name is matched against sys.Tables in the current database; a returned row means
            ' the table already exists under some schema.
            s = "Select * from sys.Tables where name ='" & TblName & "'"
            rstData = GetReader(s)
            ' The reader is closed on both branches, so it is not still open when the method exits
            ' or when RunSql runs.
            If rstData.HasRows Then
                rstData.Close()
                Exit Sub
            Else
                rstData.Close()
                ' Text columns are nvarchar(max) and amounts are float, all nullable, so partial
                ' rows can be saved.
                Str = "CREATE TABLE [dbo].[TDS_Form34AsprPerticular9]([AssesseeNo] [bigint] NULL," & _
                    "[FY] [nvarchar](10) NULL,[SrNo] [bigint] NULL,[AY1] [nvarchar](max) NULL,[AY2] [nvarchar](max) NULL," & _
                    "[AY3] [nvarchar](max) NULL,[AY4] [nvarchar](max) NULL,[AY5] [nvarchar](max) NULL,[AY6] [nvarchar](max) NULL," & _
                    "[AY7] [nvarchar](max) NULL,[Amount1] [float] NULL,[Amount2] [float] NULL,[Amount3] [float] NULL," & _
                    "[Amount4] [float] NULL,[Amount5] [float] NULL,[Amount6] [float] NULL,[Amount7] [float] NULL) " & _
                    "ON [PRIMARY]"
                RunSql(Str)
            End If
        Else
            ' IF NOT EXISTS leaves an existing table untouched, so running this on every load is
            ' harmless. Here the AY columns are capped at 500 characters instead of max.
            Str = "CREATE TABLE IF NOT EXISTS TDS_Form34AsprPerticular9(AssesseeNo bigint NULL,FY nvarchar(10) NULL,SrNo bigint NULL," & _
                "AY1 nvarchar(500) NULL,AY2 nvarchar(500) NULL,AY3 nvarchar(500) NULL,AY4 nvarchar(500) NULL,AY5 nvarchar(500) NULL,AY6 nvarchar(500) NULL,AY7 nvarchar(500) NULL," & _
                "Amount1 Double NULL,Amount2 Double NULL,Amount3 Double NULL,Amount4 Double NULL,Amount5 Double NULL," & _
                "Amount6 Double NULL,Amount7 Double NULL)"
            RunSql(Str)
        End If
exit_Renamed:
        Exit Sub
err_Renamed:
        ' Shows the method name and Err.Description. Resume then clears the error and continues at
        ' exit_Renamed.
        MsgBox("Error at frmForm34A : ChecksprPerticular9 " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume exit_Renamed
    End Sub
    ''' <summary>
    ''' Same pattern and columns as ChecksprPerticular9, for TDS_Form34AsprPerticular6.
    ''' </summary>
    Private Sub ChecksprPerticular6()
        On Error GoTo err_Renamed
        CheckDatabaseConnection()

        Dim s As String
        Dim Str As String
        Dim TblName As String = "TDS_Form34AsprPerticular6"
        Dim rstData As SqlDataReader
        If blnIsMySql = False Then
            s = "Select * from sys.Tables where name ='" & TblName & "'"
            rstData = GetReader(s)
            If rstData.HasRows Then
                rstData.Close()
                Exit Sub
            Else
                rstData.Close()
                Str = "CREATE TABLE [dbo].[TDS_Form34AsprPerticular6]([AssesseeNo] [bigint] NULL," & _
                    "[FY] [nvarchar](10) NULL,[SrNo] [bigint] NULL,[AY1] [nvarchar](max) NULL,[AY2] [nvarchar](max) NULL," & _
                    "[AY3] [nvarchar](max) NULL,[AY4] [nvarchar](max) NULL,[AY5] [nvarchar](max) NULL,[AY6] [nvarchar](max) NULL," & _
                    "[AY7] [nvarchar](max) NULL,[Amount1] [float] NULL,[Amount2] [float] NULL,[Amount3] [float] NULL," & _
                    "[Amount4] [float] NULL,[Amount5] [float] NULL,[Amount6] [float] NULL,[Amount7] [float] NULL) " & _
                    "ON [PRIMARY]"
                RunSql(Str)
            End If
        Else
            ' The MySQL AY columns here are capped at 350 characters, so longer text fits on SQL
            ' Server but not on MySQL.
            Str = "CREATE TABLE IF NOT EXISTS TDS_Form34AsprPerticular6(AssesseeNo bigint NULL,FY nvarchar(10) NULL,SrNo bigint NULL," & _
                "AY1 nvarchar(350) NULL,AY2 nvarchar(350) NULL,AY3 nvarchar(350) NULL,AY4 nvarchar(350) NULL,AY5 nvarchar(350) NULL,AY6 nvarchar(350) NULL,AY7 nvarchar(350) NULL," & _
                "Amount1 Double NULL,Amount2 Double NULL,Amount3 Double NULL,Amount4 Double NULL,Amount5 Double NULL," & _
                "Amount6 Double NULL,Amount7 Double NULL)"
            RunSql(Str)
        End If
exit_Renamed:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm34A : ChecksprPerticular6 " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume exit_Renamed
    End Sub
    ''' <summary>
    ''' Ensures TDS_Form34A exists. It has one text column per field that LoadForm34A fills, plus an
    ''' auto-numbered ID key.
    ''' </summary>
    Private Sub CheckForm34A()
        On Error GoTo err_Renamed
        CheckDatabaseConnection()

        Dim s As String
        Dim Str As String
        Dim TblName As String = "TDS_Form34A"
        Dim cn As SqlConnection
        Dim rstData As SqlDataReader
        If blnIsMySql = False Then
            s = "Select * from sys.Tables where name ='" & TblName & "'"
            rstData = GetReader(s)
            If rstData.HasRows Then
                rstData.Close()
                Exit Sub
            Else
                rstData.Close()
                ' TblName is built into the statement, so the table name and the PK_TDS_Form34A
                ' constraint name stay consistent with the lookup above.
                Str = "CREATE TABLE [dbo].[" & TblName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                     "[AssesseeNo] [bigint] NULL,[FY] [nvarchar](10) NULL," & _
                     "[txtAssessingOfficer] [nvarchar](max) NULL,[txtName] [nvarchar](150) NULL,[txtAdd] [nvarchar](max) NULL," & _
                     "[txtStatus] [nvarchar](50) NULL,[txtFatherName] [nvarchar](150) NULL,[txtAssessmentMade] [nvarchar](max) NULL," & _
                     "[txtNoAssessment] [nvarchar](max) NULL,[txtNameAddFirm] [nvarchar](max) NULL,[txtNameAddCompany] [nvarchar](max) NULL," & _
                     "[txtNatureOfDoc] [nvarchar](max) NULL,[txtNatureOfApplicant] [nvarchar](max) NULL,[txtTranceferor] [nvarchar](max) NULL," & _
                     "[txtPropHeld] [nvarchar](max) NULL,[txtDate] [nvarchar](max) NULL,[txtCostOfAcq] [nvarchar](max) NULL," & _
                      "[txtPerticulars] [nvarchar](max) NULL,[txtOnDistribution] [nvarchar](max) NULL,[txtGift] [nvarchar](max) NULL," & _
                      "[txtSuccession] [nvarchar](max) NULL,[txtDistribution1] [nvarchar](max) NULL,[txtDistribution2] [nvarchar](max) NULL," & _
                      "[txtTrancefer] [nvarchar](max) NULL,[txtOtherMode] [nvarchar](max) NULL,[txtNameOfTranc] [nvarchar](max) NULL," & _
                      "[txtFulValue] [nvarchar](max) NULL,[txtStampDuity] [nvarchar](max) NULL,[txtPerticularsOfProp] [nvarchar](max) NULL," & _
                       "[txtDesignation] [nvarchar](max) NULL,[txtPertOfProp18] [nvarchar](max) NULL,[txtNameAdd18] [nvarchar](max) NULL," & _
                       "[txtConsideration18] [nvarchar](max) NULL,[txtDate18] [nvarchar](max) NULL,[txtPlace1] [nvarchar](50) NULL," & _
                       "[mskDate1] [nvarchar](10) NULL,[txtRegister] [nvarchar](150) NULL,[mskDate] [nvarchar](10) NULL," & _
                            "CONSTRAINT [PK_" & TblName & "] PRIMARY KEY CLUSTERED ([ID] ASC)WITH " & _
                            "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, " & _
                            "ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) " & _
                            "ON [PRIMARY]"
                RunSql(Str)
            End If
        Else
            ' The MySQL form uses AUTO_INCREMENT for ID, and most text columns are capped at 300
            ' characters, where SQL Server uses nvarchar(max).
            Str = "CREATE TABLE IF NOT EXISTS " & TblName & "(ID bigint NOT NULL AUTO_INCREMENT," & _
                    "AssesseeNo bigint NULL,FY nvarchar(10) NULL," & _
                     "txtAssessingOfficer nvarchar(300) NULL,txtName nvarchar(150) NULL,txtAdd nvarchar(300) NULL," & _
                     "txtStatus nvarchar(50) NULL,txtFatherName nvarchar(150) NULL,txtAssessmentMade nvarchar(300) NULL," & _
                     "txtNoAssessment nvarchar(300) NULL,txtNameAddFirm nvarchar(300) NULL,txtNameAddCompany nvarchar(300) NULL," & _
                     "txtNatureOfDoc nvarchar(300) NULL,txtNatureOfApplicant nvarchar(300) NULL,txtTranceferor nvarchar(300) NULL," & _
                     "txtPropHeld nvarchar(300) NULL,txtDate nvarchar(300) NULL,txtCostOfAcq nvarchar(300) NULL," & _
                      "txtPerticulars nvarchar(300) NULL,txtOnDistribution nvarchar(300) NULL,txtGift nvarchar(300) NULL," & _
                      "txtSuccession nvarchar(300) NULL,txtDistribution1 nvarchar(300) NULL,txtDistribution2 nvarchar(300) NULL," & _
                      "txtTrancefer nvarchar(300) NULL,txtOtherMode nvarchar(300) NULL,txtNameOfTranc nvarchar(300) NULL," & _
                      "txtFulValue nvarchar(300) NULL,txtStampDuity nvarchar(300) NULL,txtPerticularsOfProp nvarchar(300) NULL," & _
                       "txtDesignation nvarchar(300) NULL,txtPertOfProp18 nvarchar(300) NULL,txtNameAdd18 nvarchar(300) NULL," & _
                       "txtConsideration18 nvarchar(300) NULL,txtDate18 nvarchar(300) NULL,txtPlace1 nvarchar(50) NULL," & _
                       "mskDate1 nvarchar(10) NULL,txtRegister nvarchar(150) NULL,mskDate nvarchar(10) NULL " & _
                       " ,PRIMARY KEY (`ID`));"
            RunSql(Str)
        End If
exit_Renamed:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm34A: CheckForm34A " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume exit_Renamed
    End Sub
    ''' <summary>
    ''' Reads the saved TDS_Form34A row for the assessee number and FY shown in lblAssesseeNo and
    ''' lblFY, and copies each column into the control of the same name.
    ''' </summary>
    Private Sub LoadForm34A()
        On Error GoTo err_Renamed
        Dim Str As String
        Dim dtTable As New DataTable
        Dim rstdata As DataRow
        ' Val turns the label text into a number and stops at the first non-numeric character, so
        ' "12abc" gives 12 and empty text gives 0. Single quotes in FY are doubled: a value of
        ' O'Neil becomes O''Neil inside the literal.
        Str = "Select * From TDS_Form34A Where AssesseeNo =" & Val(lblAssesseeNo.Text) _
            & " And FY ='" & Replace(lblFY.Text, "'", "''") & "'"
        dtTable = GetTable(Str)
        ' When no row matches, the controls are left as they are, so they keep whatever text they
        ' held before.
        If dtTable.Rows.Count > 0 Then
            ' If several rows match the assessee and FY, only the first one returned is shown.
            rstdata = dtTable.Rows(0)

            ' A NULL column becomes an empty string. IIf evaluates both branches, but reading a
            ' DBNull value is harmless, and the Object result is converted to String for Text.
            txtAssessingOfficer.Text = IIf(IsDBNull(rstdata("txtAssessingOfficer")), "", rstdata("txtAssessingOfficer"))
            txtName.Text = IIf(IsDBNull(rstdata("txtName")), "", rstdata("txtName"))
            txtAdd.Text = IIf(IsDBNull(rstdata("txtAdd")), "", rstdata("txtAdd"))
            txtStatus.Text = IIf(IsDBNull(rstdata("txtStatus")), "", rstdata("txtStatus"))
            txtStatus.Text = IIf(IsDBNull(rstdata("txtStatus")), "", rstdata("txtStatus"))
            txtFatherName.Text = IIf(IsDBNull(rstdata("txtFatherName")), "", rstdata("txtFatherName"))
            txtAssessmentMade.Text = IIf(IsDBNull(rstdata("txtAssessmentMade")), "", rstdata("txtAssessmentMade"))
            txtNoAssessment.Text = IIf(IsDBNull(rstdata("txtNoAssessment")), "", rstdata("txtNoAssessment"))
            txtNameAddFirm.Text = IIf(IsDBNull(rstdata("txtNameAddFirm")), "", rstdata("txtNameAddFirm"))
            txtNameAddCompany.Text = IIf(IsDBNull(rstdata("txtNameAddCompany")), "", rstdata("txtNameAddCompany"))
            txtNatureOfDoc.Text = IIf(IsDBNull(rstdata("txtNatureOfDoc")), "", rstdata("txtNatureOfDoc"))
            txtNatureOfApplicant.Text = IIf(IsDBNull(rstdata("txtNatureOfApplicant")), "", rstdata("txtNatureOfApplicant"))
            txtTranceferor.Text = IIf(IsDBNull(rstdata("txtTranceferor")), "", rstdata("txtTranceferor"))
            txtPropHeld.Text = IIf(IsDBNull(rstdata("txtPropHeld")), "", rstdata("txtPropHeld"))
            txtDate.Text = IIf(IsDBNull(rstdata("txtDate")), "", rstdata("txtDate"))
            txtCostOfAcq.Text = IIf(IsDBNull(rstdata("txtCostOfAcq")), "", rstdata("txtCostOfAcq"))
            txtPerticulars.Text = IIf(IsDBNull(rstdata("txtPerticulars")), "", rstdata("txtPerticulars"))
            txtOnDistribution.Text = IIf(IsDBNull(rstdata("txtOnDistribution")), "", rstdata("txtOnDistribution"))
            txtGift.Text = IIf(IsDBNull(rstdata("txtGift")), "", rstdata("txtGift"))
            txtSuccession.Text = IIf(IsDBNull(rstdata("txtSuccession")), "", rstdata("txtSuccession"))
            txtDistribution1.Text = IIf(IsDBNull(rstdata("txtDistribution1")), "", rstdata("txtDistribution1"))
            txtDistribution2.Text = IIf(IsDBNull(rstdata("txtDistribution2")), "", rstdata("txtDistribution2"))
            txtTrancefer.Text = IIf(IsDBNull(rstdata("txtTrancefer")), "", rstdata("txtTrancefer"))
            txtOtherMode.Text = IIf(IsDBNull(rstdata("txtOtherMode")), "", rstdata("txtOtherMode"))
            txtNameOfTranc.Text = IIf(IsDBNull(rstdata("txtNameOfTranc")), "", rstdata("txtNameOfTranc"))
            txtFulValue.Text = IIf(IsDBNull(rstdata("txtFulValue")), "", rstdata("txtFulValue"))
            txtStampDuity.Text = IIf(IsDBNull(rstdata("txtStampDuity")), "", rstdata("txtStampDuity"))
            txtPerticularsOfProp.Text = IIf(IsDBNull(rstdata("txtPerticularsOfProp")), "", rstdata("txtPerticularsOfProp"))
            txtDesignation.Text = IIf(IsDBNull(rstdata("txtDesignation")), "", rstdata("txtDesignation"))
            txtPertOfProp18.Text = IIf(IsDBNull(rstdata("txtPertOfProp18")), "", rstdata("txtPertOfProp18"))
            txtNameAdd18.Text = IIf(IsDBNull(rstdata("txtNameAdd18")), "", rstdata("txtNameAdd18"))
            txtConsideration18.Text = IIf(IsDBNull(rstdata("txtConsideration18")), "", rstdata("txtConsideration18"))
            txtDate18.Text = IIf(IsDBNull(rstdata("txtDate18")), "", rstdata("txtDate18"))
            txtPlace1.Text = IIf(IsDBNull(rstdata("txtPlace1")), "", rstdata("txtPlace1"))
            mskDate1.Text = IIf(IsDBNull(rstdata("mskDate1")), "", rstdata("mskDate1"))
            txtRegister.Text = IIf(IsDBNull(rstdata("txtRegister")), "", rstdata("txtRegister"))
            mskDate.Text = IIf(IsDBNull(rstdata("mskDate")), "", rstdata("mskDate"))

        End If
exit_Renamed:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm34A : LoadForm34A " & vbNewLine & Err.Description,
            MsgBoxStyle.Information)
        ' After the message, control goes to exit_Renamed. Fields already copied before the error
        ' keep their new values.
        Resume exit_Renamed
    End Sub
End Class
