Partial Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm140_NonSalaryTDS))
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType7 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType7 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim LineBorder35 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType8 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim LineBorder36 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim NumberCellType11 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType9 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType12 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim LineBorder37 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim TextCellType45 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType13 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType10 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType46 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType47 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType48 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType49 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType50 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType51 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType52 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType53 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType37 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType54 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim LineBorder38 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim TextCellType55 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim LineBorder39 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim NumberCellType17 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder40 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder41 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim ComboBoxCellType11 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType56 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType57 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType58 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType38 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType59 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType60 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType61 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType39 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType62 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType63 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType64 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType40 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType65 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MaximumValue = 99999999999999.0R
        NumberCellType7.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(0, 5).CellType = NumberCellType7
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(0, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(0, 5).Value = 0R
        Me.sprEntry_Sheet1.Cells.Get(0, 6).Value = "Trans ID"
        NumberCellType8.DecimalPlaces = 0
        NumberCellType8.MaximumValue = 10000000000.0R
        NumberCellType8.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(0, 7).CellType = NumberCellType8
        Me.sprEntry_Sheet1.Cells.Get(0, 8).Value = "Challan Status"
        Me.sprEntry_Sheet1.Cells.Get(0, 9).CellType = TextCellType39
        Me.sprEntry_Sheet1.Cells.Get(0, 10).ColumnSpan = 3
        Me.sprEntry_Sheet1.Cells.Get(0, 10).RowSpan = 4
        Me.sprEntry_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(1, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 0).Value = "Deduction Date"
        Me.sprEntry_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.White
        DateTimeCellType7.Calendar = CType(resources.GetObject("DateTimeCellType7.Calendar"), System.Globalization.Calendar)
        DateTimeCellType7.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType7.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType7.DateDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType7.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType7.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.DateTime
        DateTimeCellType7.TimeDefault = New Date(2013, 11, 2, 14, 54, 14, 0)
        DateTimeCellType7.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprEntry_Sheet1.Cells.Get(1, 1).CellType = DateTimeCellType7
        Me.sprEntry_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprEntry_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprEntry_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType40.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(1, 2).CellType = TextCellType40
        Me.sprEntry_Sheet1.Cells.Get(1, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 2).Value = "   Lower / Non deduction Reason"
        Me.sprEntry_Sheet1.Cells.Get(1, 3).BackColor = System.Drawing.Color.White
        ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType7.Items = New String() {"A-if lower deduction or no deduction is on account of a certificate under section 395(1).", "B-if no deduction is on account of declaration under section 393(6).", "C-if deduction is on higher rate under section 397(2) on account of non-furnishing of PAN.", resources.GetString("ComboBoxCellType7.Items"), resources.GetString("ComboBoxCellType7.Items1"), resources.GetString("ComboBoxCellType7.Items2"), "O-if no deduction as per the provisions of section 393(4) [Table: Sl. No. 5].", resources.GetString("ComboBoxCellType7.Items3"), "Q-if no deduction is on account of payment made to an entity referred to in secti" & _
                "on 393(4) Table: [Sl. No. 7(c)(v)].", "S-if no deduction is in view of the tax being deductible or collectible under any " & _
                "provision of the Act w.r.t. transaction referred in section 393(1) [Table Sl. No" & _
                ". 8(ii)] Note 1(a).", "T-if no deduction is on account of deductee/payee being transporter. PAN of deductee" & _
                "/payee is mandatory {section 393(4) [Table: Sl. No. 8]}.", "Y-if no deduction is on account of payment below threshold limit as specified in " & _
                "the Act.", "Z-if no deduction or lower deduction is on account of payment in view of notificatio" & _
                "n issued under section 400(1) of the Act."}
        ComboBoxCellType7.ListWidth = 0
        ComboBoxCellType7.MaxDrop = 15
        Me.sprEntry_Sheet1.Cells.Get(1, 3).CellType = ComboBoxCellType7
        Me.sprEntry_Sheet1.Cells.Get(1, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(1, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(1, 4).Value = "   Amount After TDS"
        Me.sprEntry_Sheet1.Cells.Get(1, 5).BackColor = System.Drawing.Color.Transparent
        NumberCellType9.DecimalPlaces = 2
        NumberCellType9.MaximumValue = 99999999999999.0R
        NumberCellType9.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(1, 5).CellType = NumberCellType9
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(1, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(1, 5).Value = 0R
        Me.sprEntry_Sheet1.Cells.Get(1, 6).Value = "Deductee Code"
        Me.sprEntry_Sheet1.Cells.Get(1, 7).CellType = TextCellType41
        Me.sprEntry_Sheet1.Cells.Get(1, 8).Note = "Amount of cash withdrawal in excess of Rs. 1 crore as referred to in section 393" & _
            "(3) [Table: Sl. No. 5] (in case of person other than cooperative society)"
        Me.sprEntry_Sheet1.Cells.Get(1, 8).Value = "Amount of cash withdrawal in excess of Rs. 1 crore as referred to in section 393(3)" & _
            " [Table: Sl. No. 5] (in case of person other than cooperative society)"
        Me.sprEntry_Sheet1.Cells.Get(1, 9).Border = LineBorder35
        Me.sprEntry_Sheet1.Cells.Get(1, 9).CellType = NumberCellType10
        Me.sprEntry_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 0).Value = "Deductee Name"
        Me.sprEntry_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.White
        ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Me.sprEntry_Sheet1.Cells.Get(2, 1).CellType = ComboBoxCellType8
        Me.sprEntry_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 2).Value = "   Certificate No. u/s  395"
        Me.sprEntry_Sheet1.Cells.Get(2, 3).BackColor = System.Drawing.Color.White
        Me.sprEntry_Sheet1.Cells.Get(2, 3).CellType = TextCellType42
        Me.sprEntry_Sheet1.Cells.Get(2, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(2, 4).Value = "   Status"
        Me.sprEntry_Sheet1.Cells.Get(2, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(2, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(2, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(2, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(2, 6).Value = "Deductee Rec No"
        Me.sprEntry_Sheet1.Cells.Get(2, 7).CellType = TextCellType43
        Me.sprEntry_Sheet1.Cells.Get(2, 8).Note = "Amount of cash withdrawal which is in excess of Rs. 3 Crore for cases covered by sec" & _
            "tion 393(3) [Table: Sl. No. 5] (in case of co- operative societies)"
        Me.sprEntry_Sheet1.Cells.Get(2, 8).Value = "Amount of cash withdrawal which is in excess of Rs. 3 Crore for cases covered by sectio" & _
            "n 393(3) [Table: Sl. No. 5] (in case of co- operative societies)"
        Me.sprEntry_Sheet1.Cells.Get(2, 9).Border = LineBorder36
        NumberCellType11.DecimalPlaces = 2
        NumberCellType11.MaximumValue = 99999999999999.0R
        NumberCellType11.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(2, 9).CellType = NumberCellType11
        Me.sprEntry_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 0).Value = "Nature of Payment"
        Me.sprEntry_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.White
        ComboBoxCellType9.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        ComboBoxCellType9.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType9.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
        ComboBoxCellType9.ListWidth = 0
        ComboBoxCellType9.MaxDrop = 25
        Me.sprEntry_Sheet1.Cells.Get(3, 1).CellType = ComboBoxCellType9
        Me.sprEntry_Sheet1.Cells.Get(3, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 2).Value = "   Total Tax Deducted "
        Me.sprEntry_Sheet1.Cells.Get(3, 3).BackColor = System.Drawing.Color.White
        NumberCellType12.DecimalPlaces = 2
        NumberCellType12.MaximumValue = 99999999999999.0R
        NumberCellType12.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(3, 3).CellType = NumberCellType12
        Me.sprEntry_Sheet1.Cells.Get(3, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 3).Value = 0R
        Me.sprEntry_Sheet1.Cells.Get(3, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(3, 4).Value = "   Residential Status"
        Me.sprEntry_Sheet1.Cells.Get(3, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(3, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(3, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(3, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(3, 6).Value = "PAN Flag"
        Me.sprEntry_Sheet1.Cells.Get(3, 7).CellType = TextCellType44
        Me.sprEntry_Sheet1.Cells.Get(3, 8).Note = "Unique Identification Number of Form No. 121 submitted by the deductee"
        Me.sprEntry_Sheet1.Cells.Get(3, 8).Value = "Unique Identification Number of Form No. 121 submitted by the deductee"
        Me.sprEntry_Sheet1.Cells.Get(3, 9).Border = LineBorder37
        Me.sprEntry_Sheet1.Cells.Get(3, 9).CellType = TextCellType45
        Me.sprEntry_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(4, 0).Value = "Amount Paid/Credited"
        Me.sprEntry_Sheet1.Cells.Get(4, 1).BackColor = System.Drawing.Color.White
        NumberCellType13.DecimalPlaces = 2
        NumberCellType13.MaximumValue = 99999999999999.0R
        NumberCellType13.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(4, 1).CellType = NumberCellType13
        Me.sprEntry_Sheet1.Cells.Get(4, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 1).Value = 0R
        Me.sprEntry_Sheet1.Cells.Get(4, 2).BackColor = System.Drawing.Color.Transparent
        ComboBoxCellType10.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType10.Items = New String() {"   No Surcharge", "   Surcharge"}
        Me.sprEntry_Sheet1.Cells.Get(4, 2).CellType = ComboBoxCellType10
        Me.sprEntry_Sheet1.Cells.Get(4, 2).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(4, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(4, 2).Value = "   No Surcharge"
        Me.sprEntry_Sheet1.Cells.Get(4, 3).BackColor = System.Drawing.Color.White
        NumberCellType14.DecimalPlaces = 2
        NumberCellType14.MaximumValue = 99999999999999.0R
        NumberCellType14.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(4, 3).CellType = NumberCellType14
        Me.sprEntry_Sheet1.Cells.Get(4, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 3).Value = 0R
        Me.sprEntry_Sheet1.Cells.Get(4, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(4, 4).Value = "   PAN"
        Me.sprEntry_Sheet1.Cells.Get(4, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(4, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(4, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 5).Note = resources.GetString("resource.Note")
        Me.sprEntry_Sheet1.Cells.Get(4, 6).Value = "PAN Counter"
        Me.sprEntry_Sheet1.Cells.Get(4, 7).CellType = TextCellType46
        Me.sprEntry_Sheet1.Cells.Get(4, 8).BackColor = System.Drawing.Color.Transparent
        TextCellType47.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(4, 8).CellType = TextCellType47
        Me.sprEntry_Sheet1.Cells.Get(4, 8).ForeColor = System.Drawing.Color.Black
        Me.sprEntry_Sheet1.Cells.Get(4, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 9).BackColor = System.Drawing.Color.Transparent
        TextCellType48.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(4, 9).CellType = TextCellType48
        Me.sprEntry_Sheet1.Cells.Get(4, 9).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(4, 9).Value = "Amount of tax deposited"
        Me.sprEntry_Sheet1.Cells.Get(4, 10).BackColor = System.Drawing.Color.Transparent
        TextCellType49.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(4, 10).CellType = TextCellType49
        Me.sprEntry_Sheet1.Cells.Get(4, 10).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 10).Value = "BSR Code of bank"
        Me.sprEntry_Sheet1.Cells.Get(4, 11).BackColor = System.Drawing.Color.Transparent
        TextCellType50.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(4, 11).CellType = TextCellType50
        Me.sprEntry_Sheet1.Cells.Get(4, 11).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 11).Value = "Date of payment"
        Me.sprEntry_Sheet1.Cells.Get(4, 12).BackColor = System.Drawing.Color.Transparent
        TextCellType51.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(4, 12).CellType = TextCellType51
        Me.sprEntry_Sheet1.Cells.Get(4, 12).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(4, 12).Value = "Challan serial number"
        Me.sprEntry_Sheet1.Cells.Get(5, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 0).Value = "TDS Rate (%)"
        Me.sprEntry_Sheet1.Cells.Get(5, 1).BackColor = System.Drawing.Color.Transparent
        NumberCellType15.DecimalPlaces = 4
        NumberCellType15.MaximumValue = 100.0R
        NumberCellType15.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(5, 1).CellType = NumberCellType15
        Me.sprEntry_Sheet1.Cells.Get(5, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 1).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 1).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 1).Value = 0R
        Me.sprEntry_Sheet1.Cells.Get(5, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 2).Value = "   Health and Education Cess"
        Me.sprEntry_Sheet1.Cells.Get(5, 3).BackColor = System.Drawing.Color.White
        NumberCellType16.DecimalPlaces = 2
        NumberCellType16.MaximumValue = 99999999999999.0R
        NumberCellType16.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(5, 3).CellType = NumberCellType16
        Me.sprEntry_Sheet1.Cells.Get(5, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 3).Value = 0R
        Me.sprEntry_Sheet1.Cells.Get(5, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(5, 4).Value = "   Branch"
        Me.sprEntry_Sheet1.Cells.Get(5, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(5, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(5, 6).Value = "Section Code"
        Me.sprEntry_Sheet1.Cells.Get(5, 8).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 8).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 8).Value = "For payments covered in section 393(1) [Table Sl. No. 8 (iv), Note 6]"
        Me.sprEntry_Sheet1.Cells.Get(5, 9).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 9).CellType = TextCellType52
        Me.sprEntry_Sheet1.Cells.Get(5, 9).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(5, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(5, 10).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 10).CellType = TextCellType53
        Me.sprEntry_Sheet1.Cells.Get(5, 10).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(5, 11).BackColor = System.Drawing.Color.Transparent
        MaskCellType37.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType37.Mask = "##/##/####"
        Me.sprEntry_Sheet1.Cells.Get(5, 11).CellType = MaskCellType37
        Me.sprEntry_Sheet1.Cells.Get(5, 11).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(5, 12).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 12).CellType = TextCellType54
        Me.sprEntry_Sheet1.Cells.Get(5, 12).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(5, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(6, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 0).Border = LineBorder38
        TextCellType55.WordWrap = True
        Me.sprEntry_Sheet1.Cells.Get(6, 0).CellType = TextCellType55
        Me.sprEntry_Sheet1.Cells.Get(6, 0).ColumnSpan = 3
        Me.sprEntry_Sheet1.Cells.Get(6, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEntry_Sheet1.Cells.Get(6, 0).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 0).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(6, 0).Value = "Whether the total amount of tax deducted has been deposited (Yes/No)"
        Me.sprEntry_Sheet1.Cells.Get(6, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 1).Border = LineBorder39
        NumberCellType17.DecimalPlaces = 4
        NumberCellType17.MaximumValue = 100.0R
        NumberCellType17.MinimumValue = 0R
        Me.sprEntry_Sheet1.Cells.Get(6, 1).CellType = NumberCellType17
        Me.sprEntry_Sheet1.Cells.Get(6, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(6, 1).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(6, 1).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 1).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(6, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 2).Border = LineBorder40
        Me.sprEntry_Sheet1.Cells.Get(6, 2).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 2).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(6, 3).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 3).Border = LineBorder41
        ComboBoxCellType11.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType11.Editable = True
        ComboBoxCellType11.Items = New String() {"Y", "N"}
        Me.sprEntry_Sheet1.Cells.Get(6, 3).CellType = ComboBoxCellType11
        Me.sprEntry_Sheet1.Cells.Get(6, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(6, 3).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(6, 3).Locked = False
        Me.sprEntry_Sheet1.Cells.Get(6, 3).Note = "Whether the total amount of tax deducted has been deposited (Yes/No)"
        Me.sprEntry_Sheet1.Cells.Get(6, 3).Value = ""
        Me.sprEntry_Sheet1.Cells.Get(6, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 4).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 4).TabStop = False
        Me.sprEntry_Sheet1.Cells.Get(6, 5).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprEntry_Sheet1.Cells.Get(6, 5).ForeColor = System.Drawing.Color.Purple
        Me.sprEntry_Sheet1.Cells.Get(6, 5).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 7).CellType = TextCellType56
        Me.sprEntry_Sheet1.Cells.Get(6, 8).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 8).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 8).Value = "For payments covered in section 393(1) [Table Sl. No. 8 (vi), Note 6]"
        Me.sprEntry_Sheet1.Cells.Get(6, 9).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 9).CellType = TextCellType57
        Me.sprEntry_Sheet1.Cells.Get(6, 9).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(6, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(6, 10).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 10).CellType = TextCellType58
        Me.sprEntry_Sheet1.Cells.Get(6, 10).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(6, 11).BackColor = System.Drawing.Color.Transparent
        MaskCellType38.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType38.Mask = "##/##/####"
        Me.sprEntry_Sheet1.Cells.Get(6, 11).CellType = MaskCellType38
        Me.sprEntry_Sheet1.Cells.Get(6, 11).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(6, 12).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 12).CellType = TextCellType59
        Me.sprEntry_Sheet1.Cells.Get(6, 12).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(6, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(7, 8).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(7, 8).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(7, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(7, 8).Value = "For payments covered in section 393(3) [Table Sl. No. 1, Note 2]"
        Me.sprEntry_Sheet1.Cells.Get(7, 9).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(7, 9).CellType = TextCellType60
        Me.sprEntry_Sheet1.Cells.Get(7, 9).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(7, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(7, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(7, 10).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(7, 10).CellType = TextCellType61
        Me.sprEntry_Sheet1.Cells.Get(7, 10).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(7, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(7, 11).BackColor = System.Drawing.Color.Transparent
        MaskCellType39.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType39.Mask = "##/##/####"
        Me.sprEntry_Sheet1.Cells.Get(7, 11).CellType = MaskCellType39
        Me.sprEntry_Sheet1.Cells.Get(7, 11).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(7, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(7, 12).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(7, 12).CellType = TextCellType62
        Me.sprEntry_Sheet1.Cells.Get(7, 12).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(7, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(8, 8).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(8, 8).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(8, 8).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(8, 8).Value = "For payments covered in section 393(3) [Table Sl. No. 2, Note 2]"
        Me.sprEntry_Sheet1.Cells.Get(8, 9).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(8, 9).CellType = TextCellType63
        Me.sprEntry_Sheet1.Cells.Get(8, 9).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(8, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(8, 9).Locked = True
        Me.sprEntry_Sheet1.Cells.Get(8, 10).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(8, 10).CellType = TextCellType64
        Me.sprEntry_Sheet1.Cells.Get(8, 10).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(8, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(8, 11).BackColor = System.Drawing.Color.Transparent
        MaskCellType40.CustomMaskCharacters = New String() {"", "", "", "", "", "", "", "", "", ""}
        MaskCellType40.Mask = "##/##/####"
        Me.sprEntry_Sheet1.Cells.Get(8, 11).CellType = MaskCellType40
        Me.sprEntry_Sheet1.Cells.Get(8, 11).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(8, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.Cells.Get(8, 12).BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(8, 12).CellType = TextCellType65
        Me.sprEntry_Sheet1.Cells.Get(8, 12).ForeColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.Cells.Get(8, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprEntry_Sheet1.ColumnHeader.Visible = False
        Me.sprEntry_Sheet1.Columns.Get(0).Width = 147.0!
        Me.sprEntry_Sheet1.Columns.Get(1).Width = 177.0!
        Me.sprEntry_Sheet1.Columns.Get(2).Width = 127.0!
        Me.sprEntry_Sheet1.Columns.Get(3).Width = 125.0!
        Me.sprEntry_Sheet1.Columns.Get(4).Width = 135.0!
        Me.sprEntry_Sheet1.Columns.Get(5).Width = 137.0!
        Me.sprEntry_Sheet1.Columns.Get(6).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(6).Width = 118.0!
        Me.sprEntry_Sheet1.Columns.Get(7).Locked = True
        Me.sprEntry_Sheet1.Columns.Get(7).Width = 97.0!
        Me.sprEntry_Sheet1.Columns.Get(8).Locked = False
        Me.sprEntry_Sheet1.Columns.Get(8).Width = 188.0!
        Me.sprEntry_Sheet1.Columns.Get(9).Width = 121.0!
        Me.sprEntry_Sheet1.Columns.Get(10).Width = 104.0!
        Me.sprEntry_Sheet1.Columns.Get(11).Width = 79.0!
        Me.sprEntry_Sheet1.Columns.Get(12).Width = 74.0!
        Me.sprEntry_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprEntry_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprEntry_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        CType(Me.sprEntry_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprEntry_Sheet1.RowHeader.Visible = False
        Me.sprEntry_Sheet1.Rows.Get(0).Height = 24.0!
        Me.sprEntry_Sheet1.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprEntry_Sheet1.Rows.Get(1).Height = 24.0!
        Me.sprEntry_Sheet1.Rows.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprEntry_Sheet1.Rows.Get(2).Height = 24.0!
        Me.sprEntry_Sheet1.Rows.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprEntry_Sheet1.Rows.Get(3).Height = 27.0!
        Me.sprEntry_Sheet1.Rows.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprEntry_Sheet1.Rows.Get(4).Height = 29.0!
        Me.sprEntry_Sheet1.Rows.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprEntry_Sheet1.Rows.Get(5).Height = 24.0!
        Me.sprEntry_Sheet1.Rows.Get(6).Height = 29.0!
        Me.sprEntry_Sheet1.Rows.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.sprEntry_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        Me.sprEntry_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprEntry_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Purple
        Me.Label4.Location = New System.Drawing.Point(4, 6)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 18)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "T.Y. "
        '
        'cboBranch
        '
        Me.cboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(79, 37)
        Me.cboBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(123, 26)
        Me.cboBranch.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Purple
        Me.Label2.Location = New System.Drawing.Point(4, 37)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Branch"
        '
        'lblDeductorName
        '
        Me.lblDeductorName.AutoSize = True
        Me.lblDeductorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductorName.ForeColor = System.Drawing.Color.Purple
        Me.lblDeductorName.Location = New System.Drawing.Point(308, 6)
        Me.lblDeductorName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDeductorName.Name = "lblDeductorName"
        Me.lblDeductorName.Size = New System.Drawing.Size(344, 17)
        Me.lblDeductorName.TabIndex = 1
        Me.lblDeductorName.Text = "Sample Deductor Co."
        '
        'lbllUpdationMode
        '
        Me.lbllUpdationMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllUpdationMode.ForeColor = System.Drawing.Color.Purple
        Me.lbllUpdationMode.Location = New System.Drawing.Point(4, 69)
        Me.lbllUpdationMode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbllUpdationMode.Name = "lbllUpdationMode"
        Me.lbllUpdationMode.Size = New System.Drawing.Size(324, 25)
        Me.lbllUpdationMode.TabIndex = 24
        Me.lbllUpdationMode.Text = "Updation Mode for Revised"
        Me.lbllUpdationMode.Visible = False
        '
        'cboUpdationMode
        '
        Me.cboUpdationMode.FormattingEnabled = True
        Me.cboUpdationMode.Location = New System.Drawing.Point(328, 66)
        Me.cboUpdationMode.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUpdationMode.Name = "cboUpdationMode"
        Me.cboUpdationMode.Size = New System.Drawing.Size(176, 24)
        Me.cboUpdationMode.TabIndex = 44
        Me.cboUpdationMode.Visible = False
        '
        'lblPreviousPeriodAck
        '
        Me.lblPreviousPeriodAck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreviousPeriodAck.ForeColor = System.Drawing.Color.Purple
        Me.lblPreviousPeriodAck.Location = New System.Drawing.Point(4, 66)
        Me.lblPreviousPeriodAck.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPreviousPeriodAck.Name = "lblPreviousPeriodAck"
        Me.lblPreviousPeriodAck.Size = New System.Drawing.Size(336, 25)
        Me.lblPreviousPeriodAck.TabIndex = 23
        Me.lblPreviousPeriodAck.Text = "Previous Period Ack. No. (if Return Filed)"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 300
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolTip1.InitialDelay = 300
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 200
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Non-Salary TDS Transaction"
        Me.ToolTip1.UseAnimation = False
        Me.ToolTip1.UseFading = False
        '
        'timerChallan
        '
        Me.timerChallan.Interval = 1000
        '
        'timFVUZip
        '
        Me.timFVUZip.Interval = 10000
        '
        'DownloadSaveForm140TDSTemplateFileToolStripMenuItem
        '
        Me.DownloadSaveForm140TDSTemplateFileToolStripMenuItem.Name = "DownloadSaveForm140TDSTemplateFileToolStripMenuItem"
        Me.DownloadSaveForm140TDSTemplateFileToolStripMenuItem.Size = New System.Drawing.Size(628, 24)
        Me.DownloadSaveForm140TDSTemplateFileToolStripMenuItem.Text = "Download/Save Form 140 TDS Template File."
        '
        'frm140_NonSalaryTDS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1924, 839)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frm140_NonSalaryTDS"
        Me.Text = "Form No.140 (Non Salary TDS Transaction)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picFVUError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDeductorInfo.ResumeLayout(False)
        Me.grpDeductorInfo.PerformLayout()
        Me.grpSaveTransaction.ResumeLayout(False)
        Me.grpSaveTransaction.PerformLayout()
        Me.pnlCustomize.ResumeLayout(False)
        Me.pnlCustomize.PerformLayout()
        CType(Me.sprCustomize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCustomize_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFVUError.ResumeLayout(False)
        Me.pnlFVUError.PerformLayout()
        CType(Me.sprErrorFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuFVUEr.ResumeLayout(False)
        CType(Me.sprErrorFile_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picViewReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDSCUtility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUploadReturn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAddToMaster.ResumeLayout(False)
        CType(Me.sprMissingDeductee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMissingDeductee_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprImport_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAddDeductee.ResumeLayout(False)
        Me.grpAddDeductee.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.sprChallan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuChallan.ResumeLayout(False)
        CType(Me.sprChallan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.sprTransDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuTDS.ResumeLayout(False)
        CType(Me.sprTransDetails_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.sprEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripEntry.ResumeLayout(False)
        CType(Me.sprEntry_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
