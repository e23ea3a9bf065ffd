<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPANNameMismatchReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPANNameMismatchReport))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblPANNotFound = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblPANMatchAndVerified = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblPANMatchwithDeducteeMaster = New System.Windows.Forms.Label()
        Me.sprReport = New FarPoint.Win.Spread.FpSpread()
        Me.sprReport_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDeductorName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblQuarter = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblReturnType = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.btnExportChallanExcel = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblForm = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3.SuspendLayout()
        CType(Me.sprReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprReport_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.lblPANNotFound)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.lblPANMatchAndVerified)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.lblPANMatchwithDeducteeMaster)
        Me.GroupBox3.Controls.Add(Me.sprReport)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox3.Location = New System.Drawing.Point(3, 63)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(970, 454)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "PAN-Name Mismatch Summary Report as per Deductee Master"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(579, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(268, 16)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "PAN Record Not Found in Deductee Master"
        '
        'lblPANNotFound
        '
        Me.lblPANNotFound.BackColor = System.Drawing.Color.LightPink
        Me.lblPANNotFound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPANNotFound.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPANNotFound.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPANNotFound.Location = New System.Drawing.Point(560, 19)
        Me.lblPANNotFound.Name = "lblPANNotFound"
        Me.lblPANNotFound.Size = New System.Drawing.Size(13, 14)
        Me.lblPANNotFound.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(269, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(285, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "PAN Matched and Verified in Deductee Master"
        '
        'lblPANMatchAndVerified
        '
        Me.lblPANMatchAndVerified.BackColor = System.Drawing.Color.PaleGreen
        Me.lblPANMatchAndVerified.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPANMatchAndVerified.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPANMatchAndVerified.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPANMatchAndVerified.Location = New System.Drawing.Point(254, 20)
        Me.lblPANMatchAndVerified.Name = "lblPANMatchAndVerified"
        Me.lblPANMatchAndVerified.Size = New System.Drawing.Size(13, 14)
        Me.lblPANMatchAndVerified.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(28, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(206, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "PAN Match with Deductee Master"
        '
        'lblPANMatchwithDeducteeMaster
        '
        Me.lblPANMatchwithDeducteeMaster.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblPANMatchwithDeducteeMaster.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPANMatchwithDeducteeMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPANMatchwithDeducteeMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPANMatchwithDeducteeMaster.Location = New System.Drawing.Point(9, 20)
        Me.lblPANMatchwithDeducteeMaster.Name = "lblPANMatchwithDeducteeMaster"
        Me.lblPANMatchwithDeducteeMaster.Size = New System.Drawing.Size(13, 14)
        Me.lblPANMatchwithDeducteeMaster.TabIndex = 5
        '
        'sprReport
        '
        Me.sprReport.About = "3.0.2004.2005"
        Me.sprReport.AccessibleDescription = "sprReport, Sheet1, Row 0, Column 0, "
        Me.sprReport.BackColor = System.Drawing.SystemColors.Control
        Me.sprReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprReport.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprReport.Location = New System.Drawing.Point(6, 42)
        Me.sprReport.Name = "sprReport"
        Me.sprReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprReport.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprReport_Sheet1})
        Me.sprReport.Size = New System.Drawing.Size(949, 406)
        Me.sprReport.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprReport.TextTipAppearance = TipAppearance1
        '
        'sprReport_Sheet1
        '
        Me.sprReport_Sheet1.Reset()
        Me.sprReport_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        Me.sprReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprReport_Sheet1.ColumnCount = 7
        Me.sprReport_Sheet1.RowCount = 2
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Row No."
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "PAN Given"
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Name Given"
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Name as per Deductee Master"
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "PAN Status in Deductee Master (Verified / Not Verified)"
        Me.sprReport_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "PAN Match Status"
        Me.sprReport_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReport_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprReport_Sheet1.ColumnHeader.Rows.Get(0).Height = 67.0!
        Me.sprReport_Sheet1.Columns.Get(0).Label = "Row No."
        Me.sprReport_Sheet1.Columns.Get(0).Width = 57.0!
        Me.sprReport_Sheet1.Columns.Get(1).Label = "PAN Given"
        Me.sprReport_Sheet1.Columns.Get(1).Width = 104.0!
        Me.sprReport_Sheet1.Columns.Get(2).Label = "Name Given"
        Me.sprReport_Sheet1.Columns.Get(2).Width = 236.0!
        Me.sprReport_Sheet1.Columns.Get(3).Label = "Name as per Deductee Master"
        Me.sprReport_Sheet1.Columns.Get(3).Width = 220.0!
        Me.sprReport_Sheet1.Columns.Get(4).Label = "PAN Status in Deductee Master (Verified / Not Verified)"
        Me.sprReport_Sheet1.Columns.Get(4).Width = 115.0!
        Me.sprReport_Sheet1.Columns.Get(5).Label = "PAN Match Status"
        Me.sprReport_Sheet1.Columns.Get(5).Width = 149.0!
        Me.sprReport_Sheet1.Columns.Get(6).Visible = False
        Me.sprReport_Sheet1.DataAutoCellTypes = False
        Me.sprReport_Sheet1.DataAutoHeadings = False
        Me.sprReport_Sheet1.DataAutoSizeColumns = False
        Me.sprReport_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprReport_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprReport_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReport_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprReport_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprReport_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprReport_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(125, 34)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(77, 16)
        Me.lblFY.TabIndex = 5
        Me.lblFY.Text = "2014-2015"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Financial Year"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Deductor Name"
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.BackColor = System.Drawing.Color.Transparent
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.Location = New System.Drawing.Point(125, 9)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(0, 16)
        Me.lblDeductorName.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(218, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Quarter"
        '
        'lblQuarter
        '
        Me.lblQuarter.AutoSize = True
        Me.lblQuarter.BackColor = System.Drawing.Color.Transparent
        Me.lblQuarter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuarter.Location = New System.Drawing.Point(276, 34)
        Me.lblQuarter.Name = "lblQuarter"
        Me.lblQuarter.Size = New System.Drawing.Size(27, 16)
        Me.lblQuarter.TabIndex = 9
        Me.lblQuarter.Text = "Q1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(328, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Return Type"
        '
        'lblReturnType
        '
        Me.lblReturnType.AutoSize = True
        Me.lblReturnType.BackColor = System.Drawing.Color.Transparent
        Me.lblReturnType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReturnType.Location = New System.Drawing.Point(416, 34)
        Me.lblReturnType.Name = "lblReturnType"
        Me.lblReturnType.Size = New System.Drawing.Size(62, 16)
        Me.lblReturnType.TabIndex = 11
        Me.lblReturnType.Text = "Original"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(416, 9)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
        Me.lblAssesseeNo.TabIndex = 12
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'btnExportChallanExcel
        '
        Me.btnExportChallanExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportChallanExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportChallanExcel.Location = New System.Drawing.Point(767, 2)
        Me.btnExportChallanExcel.Name = "btnExportChallanExcel"
        Me.btnExportChallanExcel.Size = New System.Drawing.Size(100, 27)
        Me.btnExportChallanExcel.TabIndex = 14
        Me.btnExportChallanExcel.Text = "Export to Excel"
        Me.btnExportChallanExcel.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(873, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(61, 25)
        Me.btnClose.TabIndex = 22
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(510, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 16)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Form"
        '
        'lblForm
        '
        Me.lblForm.AutoSize = True
        Me.lblForm.BackColor = System.Drawing.Color.Transparent
        Me.lblForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblForm.Location = New System.Drawing.Point(560, 36)
        Me.lblForm.Name = "lblForm"
        Me.lblForm.Size = New System.Drawing.Size(35, 16)
        Me.lblForm.TabIndex = 24
        Me.lblForm.Text = "26Q"
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.BackColor = System.Drawing.Color.Transparent
        Me.lblType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType.Location = New System.Drawing.Point(666, 36)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(39, 16)
        Me.lblType.TabIndex = 25
        Me.lblType.Text = "TDS"
        Me.lblType.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(764, 36)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 16)
        Me.lblStatus.TabIndex = 26
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(1, 530)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(882, 13)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Note : This will show the Report of those transaction for which valid PAN is give" & _
    "n i.e. not for the PAN like PANAPPLIED, PANINVALID and PANNOTAVBL"
        '
        'frmPANNameMismatchReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(979, 561)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.lblForm)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnExportChallanExcel)
        Me.Controls.Add(Me.lblAssesseeNo)
        Me.Controls.Add(Me.lblReturnType)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblQuarter)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblDeductorName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblFY)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPANNameMismatchReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PAN-Name Mismatch Summary Report as per Deductee Master"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.sprReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprReport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDeductorName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblQuarter As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblReturnType As System.Windows.Forms.Label
    Friend WithEvents lblPANMatchwithDeducteeMaster As System.Windows.Forms.Label
    Friend WithEvents sprReport As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprReport_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblPANNotFound As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblPANMatchAndVerified As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnExportChallanExcel As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblForm As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
