Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports RestSharp
Imports HtmlAgilityPack
Imports Newtonsoft.Json
Imports System.Runtime.Serialization.Json
Imports Newtonsoft.Json.Linq
Imports OpenQA.Selenium
Imports System.Security.Cryptography
Imports System.Xml.Serialization

Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm16TRACESFY1819))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType1 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType2 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        TabPage1.Controls.Add(txtCITPin)
        TabPage1.Controls.Add(Label15)
        TabPage1.Controls.Add(Label16)
        TabPage1.Controls.Add(txtCITAddress)
        TabPage1.Controls.Add(Label14)
        TabPage1.Controls.Add(Label13)
        TabPage1.Controls.Add(txtTAN)
        TabPage1.Controls.Add(txtEmployerPAN)
        TabPage1.Controls.Add(Label9)
        TabPage1.Controls.Add(Label8)
        TabPage1.Controls.Add(txtEmployerAddress)
        TabPage1.Controls.Add(txtEmployerName)
        TabPage1.Controls.Add(Label7)
        TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TabPage1.Location = New System.Drawing.Point(4, 29)
        TabPage1.Margin = New System.Windows.Forms.Padding(4)
        TabPage1.Name = "TabPage1"
        TabPage1.Padding = New System.Windows.Forms.Padding(4)
        TabPage1.Size = New System.Drawing.Size(1400, 722)
        TabPage1.TabIndex = 0
        TabPage1.Text = "General Info"
        '
        'txtTotalOfTotalTaxDeposited
        '
        Me.txtTotalOfTotalTaxDeposited.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalOfTotalTaxDeposited.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalOfTotalTaxDeposited.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalOfTotalTaxDeposited.Location = New System.Drawing.Point(1025, 476)
        Me.txtTotalOfTotalTaxDeposited.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalOfTotalTaxDeposited.Name = "txtTotalOfTotalTaxDeposited"
        Me.txtTotalOfTotalTaxDeposited.ReadOnly = True
        Me.txtTotalOfTotalTaxDeposited.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalOfTotalTaxDeposited.TabIndex = 473
        Me.txtTotalOfTotalTaxDeposited.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtPaid5
        '
        Me.txtAmtPaid5.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAmtPaid5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtPaid5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtPaid5.Location = New System.Drawing.Point(592, 476)
        Me.txtAmtPaid5.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtPaid5.Name = "txtAmtPaid5"
        Me.txtAmtPaid5.ReadOnly = True
        Me.txtAmtPaid5.Size = New System.Drawing.Size(159, 24)
        Me.txtAmtPaid5.TabIndex = 472
        Me.txtAmtPaid5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalOfTotalTaxDeducted
        '
        Me.txtTotalOfTotalTaxDeducted.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalOfTotalTaxDeducted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalOfTotalTaxDeducted.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalOfTotalTaxDeducted.Location = New System.Drawing.Point(813, 476)
        Me.txtTotalOfTotalTaxDeducted.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalOfTotalTaxDeducted.Name = "txtTotalOfTotalTaxDeducted"
        Me.txtTotalOfTotalTaxDeducted.ReadOnly = True
        Me.txtTotalOfTotalTaxDeducted.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalOfTotalTaxDeducted.TabIndex = 471
        Me.txtTotalOfTotalTaxDeducted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(507, 478)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(60, 18)
        Me.Label32.TabIndex = 470
        Me.Label32.Text = "TOTAL"
        '
        'txtTotalTaxDeposited4
        '
        Me.txtTotalTaxDeposited4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeposited4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeposited4.Location = New System.Drawing.Point(1025, 444)
        Me.txtTotalTaxDeposited4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeposited4.Name = "txtTotalTaxDeposited4"
        Me.txtTotalTaxDeposited4.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeposited4.TabIndex = 29
        Me.txtTotalTaxDeposited4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtPaid4
        '
        Me.txtAmtPaid4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtPaid4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtPaid4.Location = New System.Drawing.Point(592, 444)
        Me.txtAmtPaid4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtPaid4.Name = "txtAmtPaid4"
        Me.txtAmtPaid4.Size = New System.Drawing.Size(159, 24)
        Me.txtAmtPaid4.TabIndex = 21
        Me.txtAmtPaid4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxDeducted4
        '
        Me.txtTotalTaxDeducted4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeducted4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeducted4.Location = New System.Drawing.Point(813, 444)
        Me.txtTotalTaxDeducted4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeducted4.Name = "txtTotalTaxDeducted4"
        Me.txtTotalTaxDeducted4.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeducted4.TabIndex = 25
        Me.txtTotalTaxDeducted4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtReceiptNumber4
        '
        Me.txtReceiptNumber4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReceiptNumber4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReceiptNumber4.Location = New System.Drawing.Point(199, 444)
        Me.txtReceiptNumber4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReceiptNumber4.Name = "txtReceiptNumber4"
        Me.txtReceiptNumber4.Size = New System.Drawing.Size(183, 24)
        Me.txtReceiptNumber4.TabIndex = 17
        '
        'txtTotalTaxDeposited3
        '
        Me.txtTotalTaxDeposited3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeposited3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeposited3.Location = New System.Drawing.Point(1025, 417)
        Me.txtTotalTaxDeposited3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeposited3.Name = "txtTotalTaxDeposited3"
        Me.txtTotalTaxDeposited3.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeposited3.TabIndex = 28
        Me.txtTotalTaxDeposited3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtPaid3
        '
        Me.txtAmtPaid3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtPaid3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtPaid3.Location = New System.Drawing.Point(592, 417)
        Me.txtAmtPaid3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtPaid3.Name = "txtAmtPaid3"
        Me.txtAmtPaid3.Size = New System.Drawing.Size(159, 24)
        Me.txtAmtPaid3.TabIndex = 20
        Me.txtAmtPaid3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxDeducted3
        '
        Me.txtTotalTaxDeducted3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeducted3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeducted3.Location = New System.Drawing.Point(813, 417)
        Me.txtTotalTaxDeducted3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeducted3.Name = "txtTotalTaxDeducted3"
        Me.txtTotalTaxDeducted3.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeducted3.TabIndex = 24
        Me.txtTotalTaxDeducted3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtReceiptNumber3
        '
        Me.txtReceiptNumber3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReceiptNumber3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReceiptNumber3.Location = New System.Drawing.Point(199, 417)
        Me.txtReceiptNumber3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReceiptNumber3.Name = "txtReceiptNumber3"
        Me.txtReceiptNumber3.Size = New System.Drawing.Size(183, 24)
        Me.txtReceiptNumber3.TabIndex = 16
        '
        'txtTotalTaxDeposited2
        '
        Me.txtTotalTaxDeposited2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeposited2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeposited2.Location = New System.Drawing.Point(1025, 390)
        Me.txtTotalTaxDeposited2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeposited2.Name = "txtTotalTaxDeposited2"
        Me.txtTotalTaxDeposited2.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeposited2.TabIndex = 27
        Me.txtTotalTaxDeposited2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtPaid2
        '
        Me.txtAmtPaid2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtPaid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtPaid2.Location = New System.Drawing.Point(592, 390)
        Me.txtAmtPaid2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtPaid2.Name = "txtAmtPaid2"
        Me.txtAmtPaid2.Size = New System.Drawing.Size(159, 24)
        Me.txtAmtPaid2.TabIndex = 19
        Me.txtAmtPaid2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxDeducted2
        '
        Me.txtTotalTaxDeducted2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeducted2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeducted2.Location = New System.Drawing.Point(813, 390)
        Me.txtTotalTaxDeducted2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeducted2.Name = "txtTotalTaxDeducted2"
        Me.txtTotalTaxDeducted2.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeducted2.TabIndex = 23
        Me.txtTotalTaxDeducted2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtReceiptNumber2
        '
        Me.txtReceiptNumber2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReceiptNumber2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReceiptNumber2.Location = New System.Drawing.Point(199, 390)
        Me.txtReceiptNumber2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReceiptNumber2.Name = "txtReceiptNumber2"
        Me.txtReceiptNumber2.Size = New System.Drawing.Size(183, 24)
        Me.txtReceiptNumber2.TabIndex = 15
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(9, 420)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(31, 20)
        Me.Label31.TabIndex = 456
        Me.Label31.Text = "Q3"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(9, 393)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(31, 20)
        Me.Label30.TabIndex = 455
        Me.Label30.Text = "Q2"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(9, 447)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 20)
        Me.Label24.TabIndex = 453
        Me.Label24.Text = "Q4"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(9, 366)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 20)
        Me.Label20.TabIndex = 452
        Me.Label20.Text = "Q1"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(1029, 310)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(153, 44)
        Me.Label19.TabIndex = 451
        Me.Label19.Text = "Amount of Tax Deposited" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " /remitted"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtTotalTaxDeposited1
        '
        Me.txtTotalTaxDeposited1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeposited1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeposited1.Location = New System.Drawing.Point(1025, 363)
        Me.txtTotalTaxDeposited1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeposited1.Name = "txtTotalTaxDeposited1"
        Me.txtTotalTaxDeposited1.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeposited1.TabIndex = 26
        Me.txtTotalTaxDeposited1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtPaid1
        '
        Me.txtAmtPaid1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtPaid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtPaid1.Location = New System.Drawing.Point(592, 363)
        Me.txtAmtPaid1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtPaid1.Name = "txtAmtPaid1"
        Me.txtAmtPaid1.Size = New System.Drawing.Size(159, 24)
        Me.txtAmtPaid1.TabIndex = 18
        Me.txtAmtPaid1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxDeducted1
        '
        Me.txtTotalTaxDeducted1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeducted1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeducted1.Location = New System.Drawing.Point(813, 363)
        Me.txtTotalTaxDeducted1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeducted1.Name = "txtTotalTaxDeducted1"
        Me.txtTotalTaxDeducted1.Size = New System.Drawing.Size(159, 24)
        Me.txtTotalTaxDeducted1.TabIndex = 22
        Me.txtTotalTaxDeducted1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtReceiptNumber1
        '
        Me.txtReceiptNumber1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReceiptNumber1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReceiptNumber1.Location = New System.Drawing.Point(199, 363)
        Me.txtReceiptNumber1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReceiptNumber1.Name = "txtReceiptNumber1"
        Me.txtReceiptNumber1.Size = New System.Drawing.Size(183, 24)
        Me.txtReceiptNumber1.TabIndex = 14
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(820, 310)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(153, 43)
        Me.Label28.TabIndex = 450
        Me.Label28.Text = "Amount of Tax Deducted"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(588, 310)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(172, 41)
        Me.Label27.TabIndex = 449
        Me.Label27.Text = "Amount Paid / Credited"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(89, 310)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(443, 39)
        Me.Label26.TabIndex = 448
        Me.Label26.Text = "Receipt Numbers of Original Quarterly Statements " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    of TDS under sub-section(3) of Sect" & _
    "ion 200"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(8, 310)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(66, 20)
        Me.Label25.TabIndex = 447
        Me.Label25.Text = "Quarter"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(195, 287)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(753, 18)
        Me.Label12.TabIndex = 442
        Me.Label12.Text = "Summary of Amount Paid/Credited and Tax Deducted at Source thereon in respect of t" & _
    "he Employee"
        '
        'txtEmpRefNo
        '
        Me.txtEmpRefNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpRefNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpRefNo.Location = New System.Drawing.Point(940, 156)
        Me.txtEmpRefNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmpRefNo.Name = "txtEmpRefNo"
        Me.txtEmpRefNo.Size = New System.Drawing.Size(245, 24)
        Me.txtEmpRefNo.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(820, 132)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(373, 23)
        Me.Label10.TabIndex = 439
        Me.Label10.Text = "Employee Ref. No. provided by the Employer"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'mskPeriodTo
        '
        Me.mskPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPeriodTo.Location = New System.Drawing.Point(1076, 208)
        Me.mskPeriodTo.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodTo.Mask = "##/##/####"
        Me.mskPeriodTo.Name = "mskPeriodTo"
        Me.mskPeriodTo.ReadOnly = True
        Me.mskPeriodTo.Size = New System.Drawing.Size(109, 24)
        Me.mskPeriodTo.TabIndex = 13
        '
        'mskPeriodFrom
        '
        Me.mskPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPeriodFrom.Location = New System.Drawing.Point(940, 208)
        Me.mskPeriodFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodFrom.Mask = "##/##/####"
        Me.mskPeriodFrom.Name = "mskPeriodFrom"
        Me.mskPeriodFrom.ReadOnly = True
        Me.mskPeriodFrom.Size = New System.Drawing.Size(109, 24)
        Me.mskPeriodFrom.TabIndex = 12
        '
        'txtAY
        '
        Me.txtAY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAY.Location = New System.Drawing.Point(619, 208)
        Me.txtAY.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAY.Name = "txtAY"
        Me.txtAY.ReadOnly = True
        Me.txtAY.Size = New System.Drawing.Size(210, 23)
        Me.txtAY.TabIndex = 11
        Me.txtAY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(1103, 186)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 20)
        Me.Label17.TabIndex = 438
        Me.Label17.Text = "To"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(676, 185)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 20)
        Me.Label18.TabIndex = 437
        Me.Label18.Text = "A.Y."
        '
        'txtEmployeePAN
        '
        Me.txtEmployeePAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeePAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeePAN.Location = New System.Drawing.Point(619, 156)
        Me.txtEmployeePAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployeePAN.Name = "txtEmployeePAN"
        Me.txtEmployeePAN.Size = New System.Drawing.Size(210, 24)
        Me.txtEmployeePAN.TabIndex = 9
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(977, 186)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 20)
        Me.Label21.TabIndex = 436
        Me.Label21.Text = "From"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(615, 132)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(168, 20)
        Me.Label22.TabIndex = 435
        Me.Label22.Text = "PAN of the Employee"
        '
        'txtEmployeeAddress
        '
        Me.txtEmployeeAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeAddress.Location = New System.Drawing.Point(620, 59)
        Me.txtEmployeeAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployeeAddress.Multiline = True
        Me.txtEmployeeAddress.Name = "txtEmployeeAddress"
        Me.txtEmployeeAddress.Size = New System.Drawing.Size(565, 68)
        Me.txtEmployeeAddress.TabIndex = 8
        '
        'txtEmployeeName
        '
        Me.txtEmployeeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployeeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeName.Location = New System.Drawing.Point(620, 27)
        Me.txtEmployeeName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployeeName.Name = "txtEmployeeName"
        Me.txtEmployeeName.Size = New System.Drawing.Size(565, 24)
        Me.txtEmployeeName.TabIndex = 7
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(616, 4)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(277, 20)
        Me.Label23.TabIndex = 434
        Me.Label23.Text = "Name and Address of the Employee"
        '
        'txtCITCity
        '
        Me.txtCITCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCITCity.Location = New System.Drawing.Point(107, 258)
        Me.txtCITCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCITCity.Name = "txtCITCity"
        Me.txtCITCity.Size = New System.Drawing.Size(283, 24)
        Me.txtCITCity.TabIndex = 5
        '
        'txtCITPin
        '
        Me.txtCITPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITPin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCITPin.Location = New System.Drawing.Point(443, 258)
        Me.txtCITPin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCITPin.Name = "txtCITPin"
        Me.txtCITPin.Size = New System.Drawing.Size(137, 24)
        Me.txtCITPin.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(399, 261)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 20)
        Me.Label15.TabIndex = 433
        Me.Label15.Text = "Pin"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(9, 261)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 20)
        Me.Label16.TabIndex = 432
        Me.Label16.Text = "City"
        '
        'txtCITAddress
        '
        Me.txtCITAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCITAddress.Location = New System.Drawing.Point(107, 185)
        Me.txtCITAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCITAddress.Multiline = True
        Me.txtCITAddress.Name = "txtCITAddress"
        Me.txtCITAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCITAddress.Size = New System.Drawing.Size(471, 72)
        Me.txtCITAddress.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(9, 220)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 20)
        Me.Label14.TabIndex = 431
        Me.Label14.Text = "Address"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(8, 185)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(86, 20)
        Me.Label13.TabIndex = 430
        Me.Label13.Text = "CIT (TDS)"
        '
        'txtTAN
        '
        Me.txtTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAN.Location = New System.Drawing.Point(365, 156)
        Me.txtTAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(213, 24)
        Me.txtTAN.TabIndex = 3
        '
        'txtEmployerPAN
        '
        Me.txtEmployerPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerPAN.Location = New System.Drawing.Point(13, 156)
        Me.txtEmployerPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployerPAN.Name = "txtEmployerPAN"
        Me.txtEmployerPAN.Size = New System.Drawing.Size(210, 24)
        Me.txtEmployerPAN.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(361, 132)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(164, 20)
        Me.Label9.TabIndex = 429
        Me.Label9.Text = "TAN of the Employer"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 132)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(165, 20)
        Me.Label8.TabIndex = 428
        Me.Label8.Text = "PAN of the Employer"
        '
        'txtEmployerAddress
        '
        Me.txtEmployerAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerAddress.Location = New System.Drawing.Point(13, 59)
        Me.txtEmployerAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployerAddress.Multiline = True
        Me.txtEmployerAddress.Name = "txtEmployerAddress"
        Me.txtEmployerAddress.Size = New System.Drawing.Size(565, 68)
        Me.txtEmployerAddress.TabIndex = 1
        '
        'txtEmployerName
        '
        Me.txtEmployerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmployerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployerName.Location = New System.Drawing.Point(15, 27)
        Me.txtEmployerName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.txtEmployerName.Size = New System.Drawing.Size(565, 24)
        Me.txtEmployerName.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(11, 4)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(274, 20)
        Me.Label7.TabIndex = 427
        Me.Label7.Text = "Name and Address of the Employer"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.txtTotalDepositedII)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.sprAnnexureII)
        Me.TabPage2.Controls.Add(Me.txtTotalDepositedI)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.sprAnnexureI)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1400, 722)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Annexure I && II"
        '
        'txtTotalDepositedII
        '
        Me.txtTotalDepositedII.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalDepositedII.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalDepositedII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDepositedII.Location = New System.Drawing.Point(65, 543)
        Me.txtTotalDepositedII.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalDepositedII.Name = "txtTotalDepositedII"
        Me.txtTotalDepositedII.ReadOnly = True
        Me.txtTotalDepositedII.Size = New System.Drawing.Size(165, 24)
        Me.txtTotalDepositedII.TabIndex = 438
        Me.txtTotalDepositedII.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(13, 543)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(46, 18)
        Me.Label34.TabIndex = 437
        Me.Label34.Text = "Total"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(148, 308)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(702, 18)
        Me.Label33.TabIndex = 436
        Me.Label33.Text = "(The deductor to provide payment wise details of tax deducted and deposited with r" & _
    "espect to the deductee)"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(8, 288)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(933, 20)
        Me.Label35.TabIndex = 435
        Me.Label35.Text = "II. DETAILS OF TAX DEDUCTED AND DEPOSITED IN THE CENTRAL GOVERNMENT ACCOUNT THROUG" & _
    "H CHALLAN"
        '
        'sprAnnexureII
        '
        Me.sprAnnexureII.About = "3.0.2004.2005"
        Me.sprAnnexureII.AccessibleDescription = "sprAnnexureII, Sheet1, Row 0, Column 0, "
        Me.sprAnnexureII.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureII.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprAnnexureII.Location = New System.Drawing.Point(17, 330)
        Me.sprAnnexureII.Margin = New System.Windows.Forms.Padding(4)
        Me.sprAnnexureII.Name = "sprAnnexureII"
        Me.sprAnnexureII.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAnnexureII.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAnnexureII_Sheet1})
        Me.sprAnnexureII.Size = New System.Drawing.Size(1024, 205)
        Me.sprAnnexureII.TabIndex = 434
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAnnexureII.TextTipAppearance = TipAppearance1
        Me.sprAnnexureII.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprAnnexureII.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'sprAnnexureII_Sheet1
        '
        Me.sprAnnexureII_Sheet1.Reset()
        Me.sprAnnexureII_Sheet1.SheetName = "Sheet1"
        Me.sprAnnexureII_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'sprAnnexureII_Sheet1.ColumnCount
        '
        Me.sprAnnexureII_Sheet1.ColumnCount = 5
        '
        'sprAnnexureII_Sheet1.ColumnHeader
        '
        Me.sprAnnexureII_Sheet1.ColumnHeader.RowCount = 2
        '
        'sprAnnexureII_Sheet1.RowCount
        '
        Me.sprAnnexureII_Sheet1.RowCount = 5
        '
        'sprAnnexureII_Sheet1.ColumnHeader.Cells
        '
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Tax Deposited in respect  of the deductee (Rs)"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 4
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Challan identification number (CIN)"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Tax Deposited in respect  of the deductee (Rs)"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "BSR Code of the Bank Branch"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Date on which tax deposited (dd/mm/yyyy)"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Challan Serial Number"
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureII_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "Status of matching with OLTAS"
        '
        'sprAnnexureII_Sheet1.ColumnHeader.DefaultStyle
        '
        Me.sprAnnexureII_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureII_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        '
        'sprAnnexureII_Sheet1.ColumnHeader.Rows
        '
        Me.sprAnnexureII_Sheet1.ColumnHeader.Rows.Get(1).Height = 38.0!
        NumberCellType1.DecimalPlaces = 2
        NumberCellType1.MaximumValue = 99999999999999.0R
        NumberCellType1.MinimumValue = 0R
        '
        'sprAnnexureII_Sheet1.Columns
        '
        Me.sprAnnexureII_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.sprAnnexureII_Sheet1.Columns.Get(0).Label = "Tax Deposited in respect  of the deductee (Rs)"
        Me.sprAnnexureII_Sheet1.Columns.Get(0).Width = 123.0!
        TextCellType1.MaxLength = 300
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        '
        'sprAnnexureII_Sheet1.Columns
        '
        Me.sprAnnexureII_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprAnnexureII_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureII_Sheet1.Columns.Get(1).Label = "BSR Code of the Bank Branch"
        Me.sprAnnexureII_Sheet1.Columns.Get(1).Width = 154.0!
        DateTimeCellType1.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType1.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType1.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType1.DateDefault = New Date(2014, 8, 27, 15, 36, 32, 0)
        DateTimeCellType1.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType1.TimeDefault = New Date(2014, 8, 27, 15, 36, 32, 0)
        DateTimeCellType1.UserDefinedFormat = "dd/MM/yyyy"
        '
        'sprAnnexureII_Sheet1.Columns
        '
        Me.sprAnnexureII_Sheet1.Columns.Get(2).CellType = DateTimeCellType1
        Me.sprAnnexureII_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureII_Sheet1.Columns.Get(2).Label = "Date on which tax deposited (dd/mm/yyyy)"
        Me.sprAnnexureII_Sheet1.Columns.Get(2).Width = 146.0!
        TextCellType2.MaxLength = 300
        TextCellType2.Multiline = True
        TextCellType2.WordWrap = True
        '
        'sprAnnexureII_Sheet1.Columns
        '
        Me.sprAnnexureII_Sheet1.Columns.Get(3).CellType = TextCellType2
        Me.sprAnnexureII_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureII_Sheet1.Columns.Get(3).Label = "Challan Serial Number"
        Me.sprAnnexureII_Sheet1.Columns.Get(3).Width = 118.0!
        TextCellType3.MaxLength = 300
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        '
        'sprAnnexureII_Sheet1.Columns
        '
        Me.sprAnnexureII_Sheet1.Columns.Get(4).CellType = TextCellType3
        Me.sprAnnexureII_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureII_Sheet1.Columns.Get(4).Label = "Status of matching with OLTAS"
        Me.sprAnnexureII_Sheet1.Columns.Get(4).Width = 170.0!
        '
        'sprAnnexureII_Sheet1
        '
        Me.sprAnnexureII_Sheet1.DataAutoCellTypes = False
        Me.sprAnnexureII_Sheet1.DataAutoHeadings = False
        Me.sprAnnexureII_Sheet1.DataAutoSizeColumns = False
        Me.sprAnnexureII_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        '
        'sprAnnexureII_Sheet1.RowHeader.Columns
        '
        Me.sprAnnexureII_Sheet1.RowHeader.Columns.Default.Resizable = True
        '
        'sprAnnexureII_Sheet1.RowHeader.DefaultStyle
        '
        Me.sprAnnexureII_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureII_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        '
        'sprAnnexureII_Sheet1.SheetCornerStyle
        '
        Me.sprAnnexureII_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureII_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAnnexureII_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtTotalDepositedI
        '
        Me.txtTotalDepositedI.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalDepositedI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalDepositedI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDepositedI.Location = New System.Drawing.Point(67, 258)
        Me.txtTotalDepositedI.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalDepositedI.Name = "txtTotalDepositedI"
        Me.txtTotalDepositedI.ReadOnly = True
        Me.txtTotalDepositedI.Size = New System.Drawing.Size(163, 24)
        Me.txtTotalDepositedI.TabIndex = 433
        Me.txtTotalDepositedI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(13, 260)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(46, 18)
        Me.Label36.TabIndex = 432
        Me.Label36.Text = "Total"
        '
        'sprAnnexureI
        '
        Me.sprAnnexureI.About = "3.0.2004.2005"
        Me.sprAnnexureI.AccessibleDescription = "sprAnnexureI, Sheet1, Row 0, Column 0, "
        Me.sprAnnexureI.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprAnnexureI.Location = New System.Drawing.Point(17, 46)
        Me.sprAnnexureI.Margin = New System.Windows.Forms.Padding(4)
        Me.sprAnnexureI.Name = "sprAnnexureI"
        Me.sprAnnexureI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAnnexureI.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAnnexureI_Sheet1})
        Me.sprAnnexureI.Size = New System.Drawing.Size(1024, 205)
        Me.sprAnnexureI.TabIndex = 431
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAnnexureI.TextTipAppearance = TipAppearance2
        Me.sprAnnexureI.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprAnnexureI.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'sprAnnexureI_Sheet1
        '
        Me.sprAnnexureI_Sheet1.Reset()
        Me.sprAnnexureI_Sheet1.SheetName = "Sheet1"
        Me.sprAnnexureI_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'sprAnnexureI_Sheet1.ColumnCount
        '
        Me.sprAnnexureI_Sheet1.ColumnCount = 5
        '
        'sprAnnexureI_Sheet1.ColumnHeader
        '
        Me.sprAnnexureI_Sheet1.ColumnHeader.RowCount = 2
        '
        'sprAnnexureI_Sheet1.RowCount
        '
        Me.sprAnnexureI_Sheet1.RowCount = 5
        '
        'sprAnnexureI_Sheet1.ColumnHeader.Cells
        '
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Tax Deposited in respect  of the employee (Rs)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 4
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Book Identification Number (BIN)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "Tax Deposited in respect  of the employee (Rs)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Receipt numbers of Form No. 24G"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "DDO Sequence Number in Form No. 24G"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Date of transfer voucher (dd/mm/yyyy)"
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprAnnexureI_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "Status of matching with Form No.24G"
        '
        'sprAnnexureI_Sheet1.ColumnHeader.DefaultStyle
        '
        Me.sprAnnexureI_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        '
        'sprAnnexureI_Sheet1.ColumnHeader.Rows
        '
        Me.sprAnnexureI_Sheet1.ColumnHeader.Rows.Get(1).Height = 38.0!
        NumberCellType2.DecimalPlaces = 2
        NumberCellType2.MaximumValue = 99999999999999.0R
        NumberCellType2.MinimumValue = 0R
        '
        'sprAnnexureI_Sheet1.Columns
        '
        Me.sprAnnexureI_Sheet1.Columns.Get(0).CellType = NumberCellType2
        Me.sprAnnexureI_Sheet1.Columns.Get(0).Label = "Tax Deposited in respect  of the employee (Rs)"
        Me.sprAnnexureI_Sheet1.Columns.Get(0).Width = 123.0!
        TextCellType4.MaxLength = 300
        TextCellType4.Multiline = True
        TextCellType4.WordWrap = True
        '
        'sprAnnexureI_Sheet1.Columns
        '
        Me.sprAnnexureI_Sheet1.Columns.Get(1).CellType = TextCellType4
        Me.sprAnnexureI_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureI_Sheet1.Columns.Get(1).Label = "Receipt numbers of Form No. 24G"
        Me.sprAnnexureI_Sheet1.Columns.Get(1).Width = 166.0!
        TextCellType5.MaxLength = 300
        TextCellType5.Multiline = True
        TextCellType5.WordWrap = True
        '
        'sprAnnexureI_Sheet1.Columns
        '
        Me.sprAnnexureI_Sheet1.Columns.Get(2).CellType = TextCellType5
        Me.sprAnnexureI_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureI_Sheet1.Columns.Get(2).Label = "DDO Sequence Number in Form No. 24G"
        Me.sprAnnexureI_Sheet1.Columns.Get(2).Width = 134.0!
        DateTimeCellType2.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType2.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType2.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType2.DateDefault = New Date(2014, 12, 12, 18, 4, 7, 0)
        DateTimeCellType2.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType2.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.DateTime
        DateTimeCellType2.TimeDefault = New Date(2014, 12, 12, 18, 4, 7, 0)
        DateTimeCellType2.UserDefinedFormat = "dd/MM/yyyy"
        '
        'sprAnnexureI_Sheet1.Columns
        '
        Me.sprAnnexureI_Sheet1.Columns.Get(3).CellType = DateTimeCellType2
        Me.sprAnnexureI_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureI_Sheet1.Columns.Get(3).Label = "Date of transfer voucher (dd/mm/yyyy)"
        Me.sprAnnexureI_Sheet1.Columns.Get(3).Width = 132.0!
        TextCellType6.MaxLength = 300
        TextCellType6.Multiline = True
        TextCellType6.WordWrap = True
        '
        'sprAnnexureI_Sheet1.Columns
        '
        Me.sprAnnexureI_Sheet1.Columns.Get(4).CellType = TextCellType6
        Me.sprAnnexureI_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnnexureI_Sheet1.Columns.Get(4).Label = "Status of matching with Form No.24G"
        Me.sprAnnexureI_Sheet1.Columns.Get(4).Width = 158.0!
        '
        'sprAnnexureI_Sheet1
        '
        Me.sprAnnexureI_Sheet1.DataAutoCellTypes = False
        Me.sprAnnexureI_Sheet1.DataAutoHeadings = False
        Me.sprAnnexureI_Sheet1.DataAutoSizeColumns = False
        Me.sprAnnexureI_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        '
        'sprAnnexureI_Sheet1.RowHeader.Columns
        '
        Me.sprAnnexureI_Sheet1.RowHeader.Columns.Default.Resizable = True
        '
        'sprAnnexureI_Sheet1.RowHeader.DefaultStyle
        '
        Me.sprAnnexureI_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        '
        'sprAnnexureI_Sheet1.SheetCornerStyle
        '
        Me.sprAnnexureI_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnnexureI_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAnnexureI_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(148, 23)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(702, 18)
        Me.Label37.TabIndex = 430
        Me.Label37.Text = "(The deductor to provide payment wise details of tax deducted and deposited with r" & _
    "espect to the deductee)"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(8, 4)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    End Sub

End Class
