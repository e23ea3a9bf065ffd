' Prepares the ITR-1 entry form and its SQL Server storage, and provides a surcharge helper. On
' load the form copies its look from frmAssesseeIndex and binds F2 to start cell editing in four
' spreadsheets. It then makes sure the return table and the schedule tables exist with their
' current columns, and prefills the form from the assessee master form. The table checks do
' nothing when blnIsMySql is True, and each check traps its own errors, so a failed check shows a
' message and loading goes on. CalcSC stands apart: it works out surcharge from an assessment
' year, a category code, tax after rebate and returned income.
Partial Public Class frmITR1
    Inherits Form

#Region "Methods"

    ''' <summary>
    ''' Steps run in a fixed order: styling, the tick image, F2 bindings, table checks,
    ''' FillFromMaster, then the return type and title. An error here, or in FillFromMaster (which
    ''' has no handler of its own), jumps to ErrHand and skips every later step. For example, a
    ''' missing Tick2.png leaves the tables unchecked and the form unfilled.
    ''' </summary>
    Private Sub frmITR1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHand

        MdiParent = Me.MdiParent
        ' Appearance follows frmAssesseeIndex: its back colour and the image on its btnImage
        ' button are reused for the form, both panels and the four buttons below, all stretched.
        BackColor = frmAssesseeIndex.BackColor
        BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        ' The tick image is read from the application folder into the shared field img as an
        ' iTextSharp image. If the file cannot be read, GetInstance raises an error and the rest
        ' of the load is skipped.
        strTickPath = Application.StartupPath.ToString + "\Tick2.png"
        img = iTextSharp.text.Image.GetInstance(strTickPath)

        Dim mapImportExport As New FarPoint.Win.Spread.InputMap
        ' The map returned by GetInputMap replaces the one just created with New, so Put works on
        ' the grid's own focused-state map. The same F2-to-StartEditing binding is repeated for
        ' sprIT, sprTDS1 and sprTDS2.
        mapImportExport = sprBA.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        mapImportExport.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        mapImportExport = sprIT.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        mapImportExport.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        mapImportExport = sprTDS1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        mapImportExport.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        mapImportExport = sprTDS2.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        mapImportExport.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnNonEReturnAck.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' Each check creates its table when it is missing. The first two also add or alter columns
        ' on an existing table, so opening the form upgrades an older database each time.
        checkITR1Table()
        checkITRScheduleBATable()
        checkITRScheduleITTable()
        checkITRScheduleTDS1Table()
        checkITRScheduleTDS2Table()

        ' FillFromMaster runs before the return type is set. The title gets the assessee name
        ' appended on every load.
        FillFromMaster()
        cboReturnType.SelectedIndex = 0
        Me.Text = Me.Text & "- " & GalreRen_TDS.strAssesseeName

' Both the normal path and the error path leave through Err_Handling. Resume clears the error
' before Exit Sub.
Err_Handling:
        Exit Sub
ErrHand:
        MsgBox("Error at frmITR1 : frmITR1_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handling
    End Sub
    ''' <summary>
    ''' Returns the surcharge for one return. Income above the year's limit pays the year's rate on
    ''' dblTaxAfterRebate, and the result may then be capped for incomes just above the limit.
    ''' Income at or below the limit gives 0. strFormAY must start with a four-digit year, because
    ''' the financial year is rebuilt from those characters.
    ''' </summary>
    Public Function CalcSC(ByVal strFormAY As String, ByVal strCategory As String, ByVal dblTaxAfterRebate As Double, ByVal dblReturnedIncome As Double) As Double

        Dim dblSur As Double, dblTemp As Double
        Dim lngLimit As Long
        Dim lngLimitSur As Long
        On Error GoTo Err_Peep

        Dim strFY As String

        ' Example: strFormAY "2017-18" gives Left "2017"; minus 1 is 2016, so strFY is
        ' "2016-2017". Everything below compares these as strings, which orders correctly only
        ' while the years have four digits.
        strFY = CStr(Val(Strings.Left(strFormAY, 4)) - 1) & "-" & Strings.Left(strFormAY, 4)

        Dim strSurchargeRate As String
        Dim strSurcharge As String
        strSurcharge = ""
        strSurchargeRate = ""

        ' Cases are tried top-down with string >=, so the first lower bound reached wins.
        ' "2016-2017" and later take 15%, and "2015-2016" takes 12%. "2012-2013" through
        ' "2014-2015" fall into the third case. The older years match exactly, and a year before
        ' "2008-2009" matches nothing, leaving lngLimit at 0.
        Select Case strFY
            Case Is >= "2016-2017"
                lngLimit = 10000000
                strSurchargeRate = "15"
                lngLimitSur = 100000000
                strSurcharge = "15"
            Case Is >= "2015-2016"
                lngLimit = 10000000
                strSurchargeRate = "12"
                lngLimitSur = 100000000
                strSurcharge = "15"
            Case Is >= "2012-2013"
                ' Within the shared range, "2012-2013" keeps the 1,000,000 limit with a 0 rate,
                ' while "2013-2014" and "2014-2015" use 10,000,000 at 10%.
                If strFY < "2013-2014" Then
                    lngLimit = 1000000
                    strSurchargeRate = "0"
                    lngLimitSur = 10000000
                    strSurcharge = "5"
                Else
                    lngLimit = 10000000
                    strSurchargeRate = "10"
                    lngLimitSur = 10000000
                    strSurcharge = "5"
                End If
            Case "2011-2012"
                lngLimit = 1000000
                strSurchargeRate = "0"
                lngLimitSur = 10000000
                strSurcharge = "5"
            Case "2010-2011"
                lngLimit = 1000000
                strSurchargeRate = "0"
                lngLimitSur = 10000000
                strSurcharge = "7.5"
            Case "2009-2010"
                lngLimit = 1000000
                strSurchargeRate = "0"
                lngLimitSur = 10000000
                strSurcharge = "10"
            Case "2008-2009"
                lngLimit = 1000000
                strSurchargeRate = "10"
                lngLimitSur = 10000000
                strSurcharge = "10"
        End Select

        ' The test is strictly greater, so income exactly equal to lngLimit gets no surcharge.
        ' Example: FY "2016-2017", income 10,100,000 and tax 3,000,000 give 15%, which is 450,000
        ' before any cap.
        If dblReturnedIncome > lngLimit Then
            dblSur = dblTaxAfterRebate * (Val(strSurchargeRate) / 100)

            ' The cap is chosen by the later year, the last four characters of strFY ("2017" for
            ' "2016-2017"). Against the longer bounds, "2011", "2012" and "2013" are >=
            ' "2010-2011" because their fourth digit is larger. "2010" is a shorter prefix, so it
            ' is smaller and falls to the "2006-2007" case along with "2009".
            Select Case Strings.Right(strFY, 4)
                Case Is >= "2017"
                    '2017-2018
                    If dblReturnedIncome >= 10000010 Then
                        ' The surcharge may not exceed 70% of income above 10,000,000. Continuing
                        ' the example, (10,100,000 - 10,000,000) * 0.7 = 70,000, which is below
                        ' 450,000, so 70,000 is returned. Income above 10,000,000 but under
                        ' 10,000,010 skips the cap and keeps the full figure.
                        dblTemp = (dblReturnedIncome - 10000000) * 0.7
                        If dblTemp < dblSur Then
                            dblSur = dblTemp
                        End If
                    End If
                Case Is >= "2016"
                    'here is change between 2014,2015 and 2016 is 
                    'In AY 2016-17, If Taxpayer is AOP with any member being a company then 30%, if trust 15% and other AOP/ BOI (non-corporate) 12%.
                    'max rate for individual is 15%
                    Dim num As Double
                    ' num is the upper income bound for applying the cap, picked by strCategory.
                    ' "S", "O" and any other code each get their own figure.
                    If strCategory = "S" Then
                        num = 10509636
                    ElseIf strCategory = "O" Then
                        num = 10506020
                    Else
                        num = 10510550
                    End If

                    ' Outside the range 10,000,010 to num, dblSur keeps the full rate computed
                    ' above. Only inside it can the 70% figure replace it, and only when smaller.
                    If dblReturnedIncome >= 10000010 And dblReturnedIncome <= num Then
                        dblTemp = (dblReturnedIncome - 10000000) * 0.7
                        If dblTemp < dblSur Then
                            dblSur = dblTemp
                        End If
                    End If
                Case Is >= "2015"
                    Dim num As Double
                    ' Same bound logic as the "2016" case, except that "S" and any unlisted
                    ' category share one bound here.
                    If strCategory = "S" Then
                        num = 10421640
                    ElseIf strCategory = "O" Then
                        num = 10417910
                    Else
                        num = 10421640
                    End If

                    If dblReturnedIncome >= 10000010 And dblReturnedIncome <= num Then
                        dblTemp = (dblReturnedIncome - 10000000) * 0.7
                        If dblTemp < dblSur Then
                            dblSur = dblTemp
                        End If
                    End If

                Case Is >= "2014"
                    Dim num As Double
                    ' The "S" and "O" bounds equal those of the "2015" case; only the bound for
                    ' other categories differs.
                    If strCategory = "S" Then
                        num = 10421640
                    ElseIf strCategory = "O" Then
                        num = 10417910
                    Else
                        num = 10422380
                    End If

                    If dblReturnedIncome >= 10000010 And dblReturnedIncome <= num Then
                        dblTemp = (dblReturnedIncome - 10000000) * 0.7
                        If dblTemp < dblSur Then
                            dblSur = dblTemp
                        End If
                    End If
                Case Is >= "2010-2011"
                    ' Reached only for later years "2011" to "2013". Their rates are already 0, so
                    ' this just sets the result explicitly.
                    dblSur = 0

                Case Is >= "2006-2007"
                    ' Reached for FY "2008-2009" and "2009-2010", using the older 1,000,000
                    ' threshold and an upper bound of 1,037,310. Example: income 1,020,000 gives
                    ' 20,000 * 0.7 = 14,000. With tax 200,000 at 10% the figure is 20,000, so the
                    ' cap lowers it to 14,000.
                    If dblReturnedIncome >= 1000010 And dblReturnedIncome <= 1037310 Then
                        dblTemp = (dblReturnedIncome - 1000000) * 0.7
                        If dblTemp < dblSur Then
                            dblSur = dblTemp
                        End If
                    End If
            End Select

        Else
            ' Any income at or below lngLimit, including zero or a negative figure, yields no
            ' surcharge.
            dblSur = 0
        End If
        Return dblSur

' On error the message is shown and the function leaves without reaching Return, so the caller
' receives 0. The caller cannot tell this from a genuine zero surcharge.
Err_Handling:
        Exit Function
Err_Peep:
        MsgBox("Error at frmITR-1 - CalcSC : " & Err.Description)
        Resume Err_Handling
    End Function

    ''' <summary>
    ''' Brings TDS_ITR1 to the current layout on SQL Server. A missing table is created with every
    ''' column; an existing one only gets the later columns added.
    ''' </summary>
    Private Sub checkITR1Table()
        On Error GoTo Err_Peep
        Dim StrQry As String
        Dim strTable As String
        Dim dtrTable As SqlClient.SqlDataReader
        Call CheckDatabaseConnection()
        strTable = "TDS_ITR1"
        If blnIsMySql = False Then
            ' The table counts as present when sys.Tables has any row with this name, whichever
            ' schema holds it. The name is a fixed constant.
            StrQry = "Select * from sys.Tables where name ='" & strTable & "'"
            dtrTable = GetReader(StrQry)
            If dtrTable.HasRows Then
                ' The reader is closed in both branches before any further SQL is sent.
                dtrTable.Close()
                ' From here errors are ignored. Each ALTER that fails, for example because its
                ' column already exists, is passed over, the next one still runs, and no Err_Peep
                ' message is shown.
                On Error Resume Next
                ' These eight columns also close the CREATE statement below, so a new table and an
                ' upgraded one end up with the same columns. A new column has to be added in both
                ' places.
                StrQry = "Alter Table TDS_ITR1 Add Ded80CCD1B [float] NULL"
                RunSql(StrQry)
                StrQry = "Alter Table TDS_ITR1 Add TotalTCSClaim [float] NULL"
                RunSql(StrQry)
                StrQry = "Alter Table TDS_ITR1 Add LandAmt [float] NULL"
                RunSql(StrQry)
                StrQry = "Alter Table TDS_ITR1 Add BuildingAmt [float] NULL"
                RunSql(StrQry)
                StrQry = "Alter Table TDS_ITR1 Add CashInHandAmt [float] NULL"
                RunSql(StrQry)
                StrQry = "Alter Table TDS_ITR1 Add JewelleryAmt [float] NULL"
                RunSql(StrQry)
                StrQry = "Alter Table TDS_ITR1 Add VehiclesAmt [float] NULL"
                RunSql(StrQry)
                StrQry = "Alter Table TDS_ITR1 Add AssetLiability [float] NULL"
                RunSql(StrQry)
            Else
                dtrTable.Close()
                ' New-table layout: an identity ID as the clustered primary key, and every other
                ' column nullable, as text or float.
                StrQry = "CREATE TABLE [dbo].[" & strTable & "](" & _
                          "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                          "[AssesseeNo] [bigint] NULL," & _
                          "[AY] [nvarchar](10) NULL," & _
                          "[ReturnType] [nvarchar](50) NULL," & _
                          "[FirstName] [nvarchar](100) NULL," & _
                          "[MiddleName] [nvarchar](100) NULL," & _
                          "[LastName] [nvarchar](150) NULL," & _
                          "[PAN] [nvarchar](20) NULL," & _
                          "[Sex] [nvarchar](10) NULL," & _
                          "[DOB] [nvarchar](10) NULL," & _
                          "[Ward] [nvarchar](50) NULL," & _
                          "[Flat] [nvarchar](100) NULL," & _
                          "[Premises] [nvarchar](100) NULL," & _
                          "[Road] [nvarchar](100) NULL," & _
                          "[Area] [nvarchar](100) NULL," & _
                          "[City] [nvarchar](100) NULL," & _
                          "[State] [nvarchar](150) NULL," & _
                          "[Country] [nvarchar](50) NULL," & _
                          "[Pincode] [nvarchar](10) NULL," & _
                          "[Email] [nvarchar](100) NULL," & _
                          "[STDCode] [nvarchar](10) NULL," & _
                          "[PhoneNo] [nvarchar](20) NULL," & _
                          "[Mobile1] [nvarchar](50) NULL," & _
                          "[Mobile2] [nvarchar](50) NULL," & _
                          "[EmpCategory] [nvarchar](10) NULL," & _
                          "[TaxStatus] [nvarchar](20) NULL," & _
                          "[ResStatus] [nvarchar](15) NULL," & _
                          "[RetCode] [nvarchar](50) NULL," & _
                          "[Is5AApplicable] [nvarchar](10) NULL," & _
                          "[PANOfSpouse] [nvarchar](20) NULL," & _
                          "[AdhaarPresent] [nvarchar](5) NULL," & _
                          "[AadhaarNo] [nvarchar](20) NULL," & _
                          "[OrgReceiptNo] [nvarchar](20) NULL," & _
                          "[OrgRetDate] [nvarchar](20) NULL," & _
                          "[NoticeDate] [nvarchar](20) NULL," & _
                          "[SalIncome] [float] NULL," & _
                          "[SelfAccoupied] [tinyint] NULL," & _
                          "[LetOut] [tinyint] NULL," & _
                          "[HPIncome] [float] NULL," & _
                          "[OtherIncome] [float] NULL," & _
                          "[Ded80C] [float] NULL," & _
                          "[Ded80CCC] [float] NULL," & _
                          "[Ded80CCD1] [float] NULL," & _
                          "[Ded80CCD2] [float] NULL," & _
                          "[Ded80CCG] [float] NULL," & _
                          "[Ded80D] [float] NULL," & _
                          "[Ded80DD] [float] NULL," & _
                          "[Ded80DDB] [float] NULL," & _
                          "[Ded80E] [float] NULL," & _
                          "[Ded80EE] [float] NULL," & _
                          "[Ded80G] [float] NULL," & _
                          "[Ded80GG] [float] NULL," & _
                          "[Ded80GGA] [float] NULL," & _
                          "[Ded80GGC] [float] NULL," & _
                          "[Ded80RRB] [float] NULL," & _
                          "[Ded80QQB] [float] NULL," & _
                          "[Ded80TTA] [float] NULL," & _
                          "[Ded80U] [float] NULL," & _
                          "[DedTotalDeduction] [float] NULL," & _
                          "[TaxableIncome] [float] NULL," & _
                          "[TaxOnIncome] [float] NULL," & _
                          "[Revate87A] [float] NULL," & _
                          "[TaxAfterRebate] [float] NULL," & _
                          "[Surcharge] [float] NULL," & _
                          "[Cess] [float] NULL," & _
                          "[TotalTaxSCCess] [float] NULL," & _
                          "[Relief89] [float] NULL," & _
                          "[TaxAfterRelief] [float] NULL," & _
                          "[Int234A] [float] NULL," & _
                          "[Int234B] [float] NULL," & _
                          "[Int234C] [float] NULL," & _
                          "[TotalTaxInterest] [float] NULL," & _
                          "[AdvPaid] [float] NULL," & _
                          "[SAPaid] [float] NULL," & _
                          "[TotalTDSClaim] [float] NULL," & _
                          "[TotalTaxesPaid] [float] NULL," & _
                          "[TotalPayable] [float] NULL," & _
                          "[Refund] [float] NULL," & _
                          "[AccountNo] [nvarchar](50) NULL," & _
                          "[AccountType] [nvarchar](10) NULL," & _
                          "[IFSCCode] [nvarchar](50) NULL," & _
                          "[AgriExempt] [float] NULL," & _
                          "[OtherExempt] [float] NULL," & _
                          "[ExemptIncome] [float] NULL," & _
                          "[VerName] [nvarchar](150) NULL," & _
                          "[SonDaughterOf] [nvarchar](50) NULL," & _
                          "[FormPlace] [nvarchar](50) NULL," & _
                          "[FormDate] [nvarchar](20) NULL," & _
                          "[TRPName] [nvarchar](150) NULL," & _
                          "[TRPPin] [nvarchar](20) NULL," & _
                          "[TRPAmount] [float] NULL," & _
                          "[Ded80CCD1B] [float] NULL," & _
                          "[TotalTCSClaim] [float] NULL," & _
                          "[LandAmt] [float] NULL," & _
                          "[BuildingAmt] [float] NULL," & _
                          "[CashInHandAmt] [float] NULL," & _
                          "[JewelleryAmt] [float] NULL," & _
                          "[VehiclesAmt] [float] NULL," & _
                          "[AssetLiability] [float] NULL," & _
                          "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED " & _
                          "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                ' A failure here is reported by Err_Peep. Only this method ends, so the load
                ' handler carries on with the next check.
                RunSql(StrQry)
            End If
        Else
        End If
Err_Handling:
        Exit Sub
Err_Peep:
        MsgBox("Error at frmITR1: checkITR1Table" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handling
    End Sub

    ''' <summary>
    ''' Same pattern for the bank account table: create it when missing, otherwise bring AccountType
    ''' to nvarchar(50) and add TransferRefund.
    ''' </summary>
    Private Sub checkITRScheduleBATable()
        On Error GoTo Err_Peep
        Dim StrQry As String
        Dim strTable As String
        Dim dtrTable As SqlClient.SqlDataReader
        Call CheckDatabaseConnection()
        strTable = "TDS_ITRScheduleBA"
        If blnIsMySql = False Then
            StrQry = "Select * from sys.Tables where name ='" & strTable & "'"
            dtrTable = GetReader(StrQry)
            If dtrTable.HasRows Then
                dtrTable.Close()
                ' Both statements go through RunSqlResumeNext, and errors are ignored here too.
                ' Rerunning on an already upgraded table therefore does not stop the method.
                On Error Resume Next
                ' Makes AccountType on an older table match the nvarchar(50) size used in the
                ' CREATE below.
                StrQry = "Alter Table [" & strTable & "] Alter Column AccountType [nvarchar](50) NULL"
                RunSqlResumeNext(StrQry)
                StrQry = "Alter Table [" & strTable & "] Add [TransferRefund] [tinyint] NULL"
                RunSqlResumeNext(StrQry)
            Else
                dtrTable.Close()
                StrQry = "CREATE TABLE [dbo].[" & strTable & "](" & _
                          "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                          "[AssesseeNo] [bigint] NULL," & _
                          "[AY] [nvarchar](20) NULL," & _
                          "[ReturnType] [nvarchar](10) NULL," & _
                          "[FormName] [nvarchar](10) NULL," & _
                          "[IFSCCode] [nvarchar](20) NULL," & _
                          "[BankName] [nvarchar](150) NULL," & _
                          "[NameOfJointHolder] [nvarchar](150) NULL," & _
                          "[AccountNo] [nvarchar](50) NULL," & _
                          "[AccountBalance] [float] NULL," & _
                          "[AccountType] [nvarchar](50) NULL," & _
                          "[TransferRefund] [tinyint] NULL," & _
                          "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED " & _
                          "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                RunSql(StrQry)
            End If
        Else
        End If
Err_Handling:
        Exit Sub
Err_Peep:
        MsgBox("Error at frmITR1: checkITRScheduleBATable" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handling
    End Sub

    ''' <summary>
    ''' Tax payment table: created when missing, and left untouched when present, since it has no
    ''' column upgrades.
    ''' </summary>
    Private Sub checkITRScheduleITTable()
        On Error GoTo Err_Peep
        Dim StrQry As String
        Dim strTable As String
        Dim dtrTable As SqlClient.SqlDataReader
        Call CheckDatabaseConnection()
        strTable = "TDS_ITRScheduleIT"
        If blnIsMySql = False Then
            StrQry = "Select * from sys.Tables where name ='" & strTable & "'"
            dtrTable = GetReader(StrQry)
            If dtrTable.HasRows Then
                dtrTable.Close()
            Else
                dtrTable.Close()
                StrQry = "CREATE TABLE [dbo].[" & strTable & "](" & _
                          "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                          "[AssesseeNo] [bigint] NULL," & _
                          "[AY] [nvarchar](20) NULL," & _
                          "[ReturnType] [nvarchar](10) NULL," & _
                          "[FormName] [nvarchar](10) NULL," & _
                          "[TypeOfPayment] [nvarchar](20) NULL," & _
                          "[BSRCode] [nvarchar](10) NULL," & _
                          "[DateOfDeposit] [nvarchar](10) NULL," & _
                          "[ChallanNo] [nvarchar](10) NULL," & _
                          "[TaxPaid] [float] NULL," & _
                          "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED " & _
                          " ([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                RunSql(StrQry)
            End If
        Else
        End If
Err_Handling:
        Exit Sub
Err_Peep:
        MsgBox("Error at frmITR1: checkITRScheduleITTable" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handling
    End Sub

    ''' <summary>
    ''' Salary TDS table: created when missing, with no column upgrades for an existing table.
    ''' </summary>
    Private Sub checkITRScheduleTDS1Table()
        On Error GoTo Err_Peep
        Dim StrQry As String
        Dim strTable As String
        Dim dtrTable As SqlClient.SqlDataReader
        Call CheckDatabaseConnection()
        strTable = "TDS_ITRScheduleTDS1"
        If blnIsMySql = False Then
            StrQry = "Select * from sys.Tables where name ='" & strTable & "'"
            dtrTable = GetReader(StrQry)
            If dtrTable.HasRows Then
                dtrTable.Close()
            Else
                dtrTable.Close()
                StrQry = "CREATE TABLE [dbo].[" & strTable & "](" & _
                          "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                          "[AssesseeNo] [bigint] NULL," & _
                          "[AY] [nvarchar](20) NULL," & _
                          "[ReturnType] [nvarchar](10) NULL," & _
                          "[FormName] [nvarchar](10) NULL," & _
                          "[TAN] [nvarchar](20) NULL," & _
                          "[EmployerName] [nvarchar](150) NULL," & _
                          "[SalaryIncome] [float] NULL," & _
                          "[TaxDeducted] [float] NULL," & _
                          "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED " & _
                          "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                RunSql(StrQry)
            End If
        Else
        End If
Err_Handling:
        Exit Sub
Err_Peep:
        MsgBox("Error at frmITR1: checkITRScheduleTDS1Table" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handling
    End Sub

    ''' <summary>
    ''' Other TDS table: created when missing, with no column upgrades for an existing table.
    ''' </summary>
    Private Sub checkITRScheduleTDS2Table()
        On Error GoTo Err_Peep
        Dim StrQry As String
        Dim strTable As String
        Dim dtrTable As SqlClient.SqlDataReader
        Call CheckDatabaseConnection()
        strTable = "TDS_ITRScheduleTDS2"
        If blnIsMySql = False Then
            StrQry = "Select * from sys.Tables where name ='" & strTable & "'"
            dtrTable = GetReader(StrQry)
            If dtrTable.HasRows Then
                dtrTable.Close()
            Else
                dtrTable.Close()
                StrQry = "CREATE TABLE [dbo].[" & strTable & "](" & _
                          "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                          "[AssesseeNo] [bigint] NULL," & _
                          "[AY] [nvarchar](20) NULL," & _
                          "[ReturnType] [nvarchar](10) NULL," & _
                          "[FormName] [nvarchar](10) NULL," & _
                          "[TAN] [nvarchar](20) NULL," & _
                          "[DeductorName] [nvarchar](150) NULL," & _
                          "[CertNo] [nvarchar](10) NULL," & _
                          "[DeductedYear] [nvarchar](10) NULL," & _
                          "[TaxDeducted] [float] NULL," & _
                          "[TDSClaim] [float] NULL," & _
                          "[SpouseAmt] [float] NULL," & _
                          "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED " & _
                          "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                RunSql(StrQry)
            End If
        Else
        End If
Err_Handling:
        Exit Sub
Err_Peep:
        MsgBox("Error at frmITR1: checkITRScheduleTDS2Table" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handling
    End Sub

    ''' <summary>
    ''' TCS table: created when missing, with no column upgrades for an existing table; same reader
    ''' and error handling as the other checks.
    ''' </summary>
    Private Sub checkITRScheduleTCSTable()
        On Error GoTo Err_Peep
        Dim StrQry As String
        Dim strTable As String
        Dim dtrTable As SqlClient.SqlDataReader
        Call CheckDatabaseConnection()
        strTable = "TDS_ITRScheduleTCS"
        If blnIsMySql = False Then
            StrQry = "Select * from sys.Tables where name ='" & strTable & "'"
            dtrTable = GetReader(StrQry)
            If dtrTable.HasRows Then
                dtrTable.Close()
            Else
                dtrTable.Close()
                StrQry = "CREATE TABLE [dbo].[" & strTable & "](" & _
                          "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                          "[AssesseeNo] [bigint] NULL," & _
                          "[AY] [nvarchar](20) NULL," & _
                          "[ReturnType] [nvarchar](10) NULL," & _
                          "[FormName] [nvarchar](10) NULL," & _
                          "[TAN] [nvarchar](20) NULL," & _
                          "[CollectorName] [nvarchar](150) NULL," & _
                          "[TaxCollected] [float] NULL," & _
                          "[TCSClaim] [float] NULL," & _
                          "[SpouseAmt] [float] NULL," & _
                          "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED " & _
                          "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                RunSql(StrQry)
            End If
        Else
        End If
Err_Handling:
        Exit Sub
Err_Peep:
        MsgBox("Error at frmITR1: checkITRScheduleTCSTable" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handling
    End Sub

    ''' <summary>
    ''' Prefills the form from the open frmAssesseeIndex. Text fields are copied directly, cboSex
    ''' and cboResStatus take the master's SelectedIndex, country, return code and 5A get fixed
    ''' defaults, and bank rows are copied into sprBA. Copying by index requires both combos to list
    ''' their items in the same order as the master's combos.
    ''' </summary>
    Private Sub FillFromMaster()
        txtFirstName.Text = frmAssesseeIndex.txtFName.Text
        txtMiddleName.Text = frmAssesseeIndex.txtMName.Text
        txtLastName.Text = frmAssesseeIndex.txtLName.Text
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        cboSex.SelectedIndex = frmAssesseeIndex.cboGender.SelectedIndex
        mskDOB.Text = frmAssesseeIndex.mskDOB.Text
        txtWard.Text = frmAssesseeIndex.cboWard.Text
        txtFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtRoad.Text = frmAssesseeIndex.txtRoad.Text
        txtArea.Text = frmAssesseeIndex.txtArea.Text
        txtCity.Text = frmAssesseeIndex.txtCity.Text
        cboState.Text = frmAssesseeIndex.cboState.Text
        txtCountry.Text = "India"
        txtPIN.Text = frmAssesseeIndex.mskPIN.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtSTD.Text = frmAssesseeIndex.txtSTD1.Text
        txtPhone.Text = frmAssesseeIndex.txtPhone1.Text
        txtMobile1.Text = frmAssesseeIndex.txtMobile1.Text
        txtMobile2.Text = frmAssesseeIndex.txtMobile2.Text
        cboRetCode.SelectedIndex = 0
        cboResStatus.SelectedIndex = frmAssesseeIndex.cboResStatus.SelectedIndex
        cbo5A.Text = "No"
        ' The Aadhaar flag is derived: any text in the master's Aadhaar box sets Yes and copies
        ' the number, while a blank box sets No and clears the field.
        If frmAssesseeIndex.txtAadhaarNo.Text <> "" Then
            cboAadhaar.Text = "Yes"
            txtAadhaar.Text = frmAssesseeIndex.txtAadhaarNo.Text
        Else
            cboAadhaar.Text = "No"
            txtAadhaar.Text = ""
        End If

        Dim i As Integer
        For i = 0 To frmAssesseeIndex.sprBank_Sheet1.NonEmptyRowCount - 1
            ' Grows sprBA so that one spare row always follows the last filled row. Example: with
            ' 1 row and 2 bank rows, i=0 raises RowCount to 2 and i=1 raises it to 3, leaving row
            ' 2 blank.
            If i >= sprBA_Sheet1.RowCount - 1 Then
                sprBA_Sheet1.RowCount = sprBA_Sheet1.RowCount + 1
            End If
            ' Column mapping from the master bank grid: 6 to 1, 2 to 2, 7 to 4 and 8 to 6, with
            ' text trimmed. Columns 0, 3 and 5 of sprBA are not set here.
            sprBA_Sheet1.Cells(i, 1).Text = frmAssesseeIndex.sprBank_Sheet1.Cells(i, 6).Text.Trim
            sprBA_Sheet1.Cells(i, 2).Text = frmAssesseeIndex.sprBank_Sheet1.Cells(i, 2).Text.Trim
            sprBA_Sheet1.Cells(i, 4).Text = frmAssesseeIndex.sprBank_Sheet1.Cells(i, 7).Text.Trim
            sprBA_Sheet1.Cells(i, 6).Text = frmAssesseeIndex.sprBank_Sheet1.Cells(i, 8).Text.Trim
            ' Only the trimmed text "Yes" in master column 9 ticks the checkbox in column 7; any
            ' other value clears it.
            If frmAssesseeIndex.sprBank_Sheet1.Cells(i, 9).Text.Trim = "Yes" Then
                sprBA_Sheet1.Cells(i, 7).Value = True
            Else
                sprBA_Sheet1.Cells(i, 7).Value = False
            End If
        Next i

        ' The verification name comes from the shared strAssesseeName rather than the three name
        ' boxes. The father's name fills the son/daughter-of field, and the master's city doubles
        ' as the place.
        txtVerName.Text = GalreRen_TDS.strAssesseeName
        txtSonDaughter.Text = frmAssesseeIndex.txtFatherName.Text
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        ' In a custom format "/" is the culture's date separator, so the text follows
        ' day-month-year order with the current culture's separator.
        mskDate.Text = Date.Today.ToString("dd/MM/yyyy")
    End Sub

#End Region


End Class
