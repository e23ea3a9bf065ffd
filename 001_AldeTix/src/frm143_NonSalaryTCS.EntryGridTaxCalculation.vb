' Handles edits in the sprEntry grid of a TCS entry form. Choosing a deductee fills its PAN,
' status, residency and branch from dtPAN, checks the PAN, derives an entity code into (1,7), asks
' GetTDSTCSRate for a rate into (6,1) and recalculates the tax. Amount and rate edits go through
' CalculateTDS or CalculateTDSRounded, chosen by blnRoundTDS; EditChange then totals (3,3) to
' (5,3) into (0,5) and adds the amount into (1,5). The form-level blnEC, blnSC and dblSCRate are
' passed to the rate lookup and then to the calculation, and blnShowTransaction turns the grid
' handlers off. Other handlers switch return-type fields, answer the save prompt and create a
' section table if it is missing.
Imports System.Data.SqlClient
Imports System.Math
Imports FarPoint.Win.Spread

Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    Private Sub sprEntry_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboSelChange
        Dim dblTCSRate As Double, blnEntity As Boolean, blnClick As Boolean
        On Error GoTo L2
        ' While blnShowTransaction is set, no lookup or recalculation runs, so the grid values
        ' stay as they are.
        If blnShowTransaction Then Exit Sub

        ' Row 2 of column 1 is the deductee combo; row 3 is a second combo whose value is copied
        ' into (5,7), which is then passed to the rate lookup.
        If e.Column = 1 And e.Row = 2 Then
            ' A selection whose value gives 0 or less goes to the Else branch, which clears the
            ' deductee fields.
            Dim myID As Long = Val(sprEntry_Sheet1.Cells(2, 1).Editor.GetEditorValue)
            If myID > 0 Then
                ' Only the first row that matches the ID is read. If no row matches, the cells
                ' keep their old text, but the rate lookup below still runs.
                If dtPAN.Select("ID=" & myID.ToString).Length > 0 Then
                    sprEntry_Sheet1.Cells(4, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & myID.ToString)(0).Item("PAN")), "", dtPAN.Select("ID=" & myID.ToString)(0).Item("PAN"))
                    sprEntry_Sheet1.Cells(2, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & myID.ToString)(0).Item("Status")), "", dtPAN.Select("ID=" & myID.ToString)(0).Item("Status"))
                    sprEntry_Sheet1.Cells(3, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & myID.ToString)(0).Item("ResStatus")), "", dtPAN.Select("ID=" & myID.ToString)(0).Item("ResStatus"))
                    sprEntry_Sheet1.Cells(5, 5).Text = IIf(IsDBNull(dtPAN.Select("ID=" & myID.ToString)(0).Item("Branch")), "", dtPAN.Select("ID=" & myID.ToString)(0).Item("Branch"))
                    If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                        ' PANVerified becomes "Y" only when it equals 1; a DBNull becomes "" and
                        ' Val("") is 0, so it gives "N". In other modes (3,7) keeps its text.
                        sprEntry_Sheet1.Cells(3, 7).Text = IIf(Val(IIf(IsDBNull(dtPAN.Select("ID=" & myID.ToString)(0).Item("PANVerified")), "", dtPAN.Select("ID=" & myID.ToString)(0).Item("PANVerified"))) = 1, "Y", "N")
                    End If

                    ' (4,2) can be edited only when the status is exactly "Foreign Company".
                    If sprEntry_Sheet1.Cells(2, 5).Text = "Foreign Company" Then
                        sprEntry_Sheet1.Cells(4, 2).Locked = False
                    Else
                        sprEntry_Sheet1.Cells(4, 2).Locked = True
                    End If
                    Select Case sprEntry_Sheet1.Cells(4, 5).Text
                        ' Placeholder PAN values and an empty PAN take this branch. The cell gets
                        ' the partial-match colour and the reason text starting with "C", and the
                        ' entity code comes from the status text instead of from the PAN.
                        Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL", ""
                            If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                                sprEntry_Sheet1.Cells(1, 3).Text = "C-if collection is at higher rate under section 397(2) on account of non-furnishing of PAN."
                            End If
                            If Not sprEntry_Sheet1.Cells(2, 5).Text = "" Then
                                ' The first match wins, so a status such as "Foreign Company"
                                ' gives "1" before any later test is tried. A non-empty status
                                ' that matches nothing gives "10", and an empty status leaves
                                ' (1,7) as it was.
                                If sprEntry_Sheet1.Cells(2, 5).Text.Contains("Company") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "1"
                                ElseIf sprEntry_Sheet1.Cells(2, 5).Text.Contains("Individual") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "2"
                                ElseIf sprEntry_Sheet1.Cells(2, 5).Text.Contains("HUF") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "3"
                                ElseIf sprEntry_Sheet1.Cells(2, 5).Text.Contains("AOP") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "4"
                                ElseIf sprEntry_Sheet1.Cells(2, 5).Text.Contains("Society") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "6"
                                ElseIf sprEntry_Sheet1.Cells(2, 5).Text.Contains("Firm") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "7"
                                ElseIf sprEntry_Sheet1.Cells(2, 5).Text.Contains("BOI") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "8"
                                ElseIf sprEntry_Sheet1.Cells(2, 5).Text.Contains("Artificial Juridical Person") Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "9"
                                Else
                                    sprEntry_Sheet1.Cells(1, 7).Text = "10"
                                End If
                            End If
                        Case Else
                            ' A PAN that is not yet marked verified is checked first by its format
                            ' (CheckPan) and then, if chkValidatePAN is ticked, by CheckPANExist.
                            ' Only a pass on both sets "Y" and the match colour.
                            If sprEntry_Sheet1.Cells(3, 7).Text = "N" Or sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                                If cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add" Then
                                    If CheckPan(sprEntry_Sheet1.Cells(4, 5).Text.Trim.ToUpper) = False Then
                                        sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                                    Else
                                        If chkValidatePAN.Checked = True Then
                                            If PANValidation.CheckPANExist(sprEntry_Sheet1.Cells(4, 5).Text.Trim.ToUpper) = False Then
                                                sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                                            Else
                                                sprEntry_Sheet1.Cells(3, 7).Text = "Y"
                                                ' Only a reason that starts with "C" is cleared, so
                                                ' a reason entered by the user that starts with any
                                                ' other letter is kept.
                                                If sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then sprEntry_Sheet1.Cells(1, 3).Text = ""
                                                sprEntry_Sheet1.Cells(4, 5).BackColor = lblMatch.BackColor
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                ' A PAN that is already "Y" clears the reason, whatever letter it
                                ' starts with.
                                If sprEntry_Sheet1.Cells(3, 7).Text = "Y" And (cboReturnType.Text = "Original" Or cboUpdationMode.Text = "Add") Then
                                    sprEntry_Sheet1.Cells(1, 3).Text = ""
                                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblMatch.BackColor
                                End If

                            End If
                            ' Substring(3,1) is the fourth character, and the length test keeps it
                            ' in range. For example, "XYZCX1111X" gives "C", which maps to "1". A
                            ' shorter PAN leaves (1,7) unchanged, and this map has no "6".
                            If Not sprEntry_Sheet1.Cells(4, 5).Text.Length < 10 Then
                                If sprEntry_Sheet1.Cells(4, 5).Text.Substring(3, 1) = "C" Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "1"
                                ElseIf sprEntry_Sheet1.Cells(4, 5).Text.Substring(3, 1) = "P" Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "2"
                                ElseIf sprEntry_Sheet1.Cells(4, 5).Text.Substring(3, 1) = "H" Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "3"
                                ElseIf sprEntry_Sheet1.Cells(4, 5).Text.Substring(3, 1) = "A" Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "4"
                                ElseIf sprEntry_Sheet1.Cells(4, 5).Text.Substring(3, 1) = "F" Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "7"
                                ElseIf sprEntry_Sheet1.Cells(4, 5).Text.Substring(3, 1) = "B" Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "8"
                                ElseIf sprEntry_Sheet1.Cells(4, 5).Text.Substring(3, 1) = "J" Then
                                    sprEntry_Sheet1.Cells(1, 7).Text = "9"
                                Else
                                    sprEntry_Sheet1.Cells(1, 7).Text = "10"
                                End If
                            End If
                    End Select
                End If
            Else
                ' With no deductee chosen, the row falls back to a missing PAN: empty PAN,
                ' partial-match colour, the "C" reason and entity code "2".
                sprEntry_Sheet1.Cells(4, 5).Text = ""
                sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                sprEntry_Sheet1.Cells(1, 3).Text = "C-if collection is at higher rate under section 397(2) on account of non-furnishing of PAN."
                sprEntry_Sheet1.Cells(2, 5).Text = ""
                sprEntry_Sheet1.Cells(3, 5).Text = ""
                sprEntry_Sheet1.Cells(5, 5).Text = ""
                sprEntry_Sheet1.Cells(1, 7).Text = "2" 'Individual	2

            End If
            ' Strings.Left passes only the first letter of the reason, for example "C". dblTCSRate
            ' starts at 0, so (6,1) is 0 unless the call sets it.
            GetTDSTCSRate(lblFY.Text, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(4, 5).Text, Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text, Val(sprEntry_Sheet1.Cells(5, 1).Value), dblTCSRate, "", blnClick, sprEntry_Sheet1.Cells(2, 5).Text, sprEntry_Sheet1.Cells(3, 5).Text, blnEC, blnSC, dblSCRate, "143", , sprEntry_Sheet1.Cells(0, 1).Text)
            sprEntry_Sheet1.Cells(6, 1).Text = Math.Round(dblTCSRate, 4)
            ' On this path, (6,1) is written before PopulateReasonCertificateNo runs; the row 3
            ' path below runs it before writing (6,1).
            PopulateReasonCertificateNo()
        ElseIf e.Column = 1 And e.Row = 3 Then
            If sprEntry_Sheet1.Cells(3, 1).Editor.GetEditorValue.ToString.Length > 0 Then
                sprEntry_Sheet1.Cells(5, 7).Text = sprEntry_Sheet1.Cells(3, 1).Editor.GetEditorValue.ToString
            Else
                sprEntry_Sheet1.Cells(5, 7).Text = ""
            End If
            ' The reason is cleared before the lookup, so an empty first letter is passed and any
            ' earlier "C" higher-rate reason has no effect on the rate.
            sprEntry_Sheet1.Cells(1, 3).Text = ""
            GetTDSTCSRate(lblFY.Text, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(4, 5).Text, Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text, Val(sprEntry_Sheet1.Cells(5, 1).Value), dblTCSRate, "", blnClick, sprEntry_Sheet1.Cells(2, 5).Text, sprEntry_Sheet1.Cells(3, 5).Text, blnEC, blnSC, dblSCRate, "143", , sprEntry_Sheet1.Cells(0, 1).Text)
            PopulateReasonCertificateNo()
            sprEntry_Sheet1.Cells(6, 1).Text = Math.Round(dblTCSRate, 4)
        End If
        ' Both combo paths end with a recalculation that uses the flags left by the lookup.
        If blnRoundTDS Then
            CalculateTDSRounded(blnEC, blnSC, dblSCRate)
        Else
            CalculateTDS(blnEC, blnSC, dblSCRate)
        End If
L1:
        Exit Sub

L2:
        ' Any error skips the rest of the handler. For example, if the lookup fails, (6,1) and the
        ' tax keep their earlier values.
        MsgBox("frm143_NonSalaryTCS - sprEntry_ComboSelChange : " & Err.Description)
        Resume L1
    End Sub

    ''' <summary>
    ''' Reads the amount in (5,1) and a rate, then writes the same rounded tax into (0,5) and (3,3).
    ''' </summary>
    Private Sub CalculateTDS(ByVal blnEC As Boolean, ByVal blnSC As Boolean, ByVal dblSCRate As Double)
        On Error GoTo L2
        Dim dblTDSRate As Double, dblTCSRate As Double
        Dim dblTDS As Double
        Dim myPAN As String = sprEntry_Sheet1.Cells(2, 5).Text

        ' dblTCSRate holds the amount from (5,1), not a rate; the rate goes into dblTDSRate.
        dblTCSRate = Val(sprEntry_Sheet1.Cells(5, 1).Value)
        ' A non-empty (0,3) takes precedence over the looked-up rate in (6,1). For example,
        ' (0,3)=1 with an amount of 50000 gives 500, whatever (6,1) holds. Text that Val cannot
        ' read gives a rate of 0 and a tax of 0.
        If sprEntry_Sheet1.Cells(0, 3).Text <> "" Then
            dblTDSRate = Val(sprEntry_Sheet1.Cells(0, 3).Value)
        Else
            dblTDSRate = Val(sprEntry_Sheet1.Cells(6, 1).Value)
        End If


        ' Tax is (5,1) times the rate over 100, rounded to 2 places with Math.Round's
        ' default to-even rule: 125000 at 0.1 gives 125, and 2500 at 0.1 gives 2.5.
        sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTCSRate * dblTDSRate / 100, 2)
        dblTDS = Math.Round(dblTCSRate * dblTDSRate / 100, 2)
        sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTDS, 2)

L1:
        Exit Sub
L2:
        ' On error, the message is shown and the cells written before the failing step keep their
        ' new values.
        MsgBox("frm143_NonSalaryTCS - CalculateTDS : " & Err.Description)
        Resume L1
    End Sub

    ''' <summary>
    ''' Same as CalculateTDS, except the tax is rounded to 0 places instead of 2.
    ''' </summary>
    Private Sub CalculateTDSRounded(ByVal blnEC As Boolean, ByVal blnSC As Boolean, ByVal dblSCRate As Double)
        On Error GoTo L2
        Dim dblTDSRate As Double, dblTCSRate As Double
        Dim dblTDS As Double
        Dim myPAN As String = sprEntry_Sheet1.Cells(2, 5).Text

        dblTCSRate = Val(sprEntry_Sheet1.Cells(5, 1).Value)
        If sprEntry_Sheet1.Cells(0, 3).Text <> "" Then
            dblTDSRate = Val(sprEntry_Sheet1.Cells(0, 3).Value)
        Else
            dblTDSRate = Val(sprEntry_Sheet1.Cells(6, 1).Value)
        End If


        ' Rounding to 0 places uses the to-even rule. For example, 2500 at 0.1 gives 2.5, which
        ' rounds to 2, while 3500 at 0.1 gives 3.5, which rounds to 4.
        sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(dblTCSRate * dblTDSRate / 100, 0)
        dblTDS = Math.Round(dblTCSRate * dblTDSRate / 100, 0)
        sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTDS, 0)
L1:
        Exit Sub
L2:
        MsgBox("frm143_NonSalaryTCS - CalculateTDSRounded -" & Err.Description)
        Resume L1
    End Sub

    Private Sub sprEntry_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles sprEntry.KeyDown
        On Error GoTo Err
L2:
        Exit Sub
Err:
        MsgBox("Error at frm143_NonSalaryTCS : sprEntry_KeyDown " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L2
    End Sub

    Private Sub sprEntry_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.EditChange
        If blnShowTransaction Then Exit Sub
        Select Case e.Column
            Case 1
                Select Case e.Row
                    ' (0,1) is copied into (1,1) only for "Original" returns; other return types
                    ' let the two cells differ.
                    Case 0
                        If cboReturnType.Text = "Original" Then
                            sprEntry_Sheet1.Cells(1, e.Column).Text = sprEntry_Sheet1.Cells(0, e.Column).Text
                            PopulateReasonCertificateNo()
                        End If
                    ' An amount edit clears blnSC, blnEC and dblSCRate before a new lookup, so
                    ' flags from an earlier deductee do not carry over. The tax is then
                    ' recalculated with the new rate.
                    Case 5
                        Dim dblTCSRate As Double
                        Dim blnClick As Boolean = False
                        blnSC = False
                        blnEC = False
                        dblSCRate = 0
                        GetTDSTCSRate(lblFY.Text, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(4, 5).Text, Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text, Val(sprEntry_Sheet1.Cells(5, 1).Value), dblTCSRate, "", blnClick, sprEntry_Sheet1.Cells(2, 5).Text, sprEntry_Sheet1.Cells(3, 5).Text, blnEC, blnSC, dblSCRate, "143", , sprEntry_Sheet1.Cells(0, 1).Text)
                        sprEntry_Sheet1.Cells(6, 1).Text = Math.Round(dblTCSRate, 4)
                        If blnRoundTDS Then
                            CalculateTDSRounded(blnEC, blnSC, dblSCRate)
                        Else
                            CalculateTDS(blnEC, blnSC, dblSCRate)
                        End If
                    ' These rows recalculate using the rate already in (6,1) and the flags from
                    ' the last lookup, without a new lookup.
                    Case 3, 4, 6
                        If blnRoundTDS Then
                            CalculateTDSRounded(blnEC, blnSC, dblSCRate)
                        Else
                            CalculateTDS(blnEC, blnSC, dblSCRate)
                        End If
                End Select

            ' In column 3, only an edit in row 0 (the manual rate) or row 1 triggers a
            ' recalculation.
            Case 3
                Select Case e.Row
                    Case 0, 1
                        If blnRoundTDS Then
                            CalculateTDSRounded(blnEC, blnSC, dblSCRate)
                        Else
                            CalculateTDS(blnEC, blnSC, dblSCRate)
                        End If

                End Select
        End Select
        ' Runs after every edit that reaches this point, even when no recalculation ran. It
        ' replaces the tax just written to (0,5) with the sum of (3,3), (4,3) and (5,3); for
        ' example, 125 + 0 + 0 gives 125.
        sprEntry_Sheet1.Cells(0, 5).Value = Val(sprEntry_Sheet1.Cells(3, 3).Value) + Val(sprEntry_Sheet1.Cells(4, 3).Value) + Val(sprEntry_Sheet1.Cells(5, 3).Value)
        ' Sets (1,5) to the amount in (5,1) plus the total in (0,5), replacing the value already
        ' there: 100000 + 2000 = 102000.
        sprEntry_Sheet1.Cells(1, 5).Value = Val(sprEntry_Sheet1.Cells(5, 1).Value) + Val(sprEntry_Sheet1.Cells(0, 5).Value)
        ' (4,1) shows "Y" only for a positive amount in (3,3); zero, negative or unreadable text
        ' gives "N".
        If Val(sprEntry_Sheet1.Cells(3, 3).Value) > 0 Then
            sprEntry_Sheet1.Cells(4, 1).Text = "Y"
        Else
            sprEntry_Sheet1.Cells(4, 1).Text = "N"
        End If
    End Sub

    Private Sub txtSave_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSave.KeyDown
        On Error GoTo Err
        ' "Y" saves through btnF5_Click before the prompt is hidden and the grid re-enabled. "N"
        ' or Escape closes the prompt without saving, and any other key leaves it open with the
        ' grid disabled.
        If e.KeyCode = Keys.Y Then
            btnF5_Click(sender, e)
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        ElseIf e.KeyCode = Keys.N Or e.KeyCode = Keys.Escape Then
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        End If
L2:
        Exit Sub
Err:
        MsgBox("Error at frm143_NonSalaryTCS : txtSave_KeyDown " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L2
    End Sub

    Private Sub cboReturnType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReturnType.SelectedIndexChanged
        On Error GoTo Err
        ' Does nothing while blnFormLoad is set, so the data is not reloaded during loading.
        If blnFormLoad Then Exit Sub

        ' "Original" hides the fields used for corrections (original and previous receipt numbers,
        ' hash and updation mode) and shows the previous-period acknowledgement instead; any other
        ' return type does the reverse.
        If cboReturnType.Text = "Original" Then
            sprTransDetails_Sheet1.Columns(1).Visible = False
            sprChallan_Sheet1.Columns(2).Visible = False
            lblOriginalReceiptNo.Visible = False : txtOrgReceiptNo.Visible = False
            lblPreviousReceiptNo.Visible = False : txtPreviousReceiptNo.Visible = False
            txtConsolidateHash.Visible = False : lblConsolidateHash.Visible = False
            lbllUpdationMode.Visible = False : cboUpdationMode.Visible = False
            lblPreviousPeriodAck.Visible = True : txtPreviousAckNo.Visible = True

        Else
            sprChallan_Sheet1.Columns(2).Visible = True
            sprTransDetails_Sheet1.Columns(1).Visible = True
            lblOriginalReceiptNo.Visible = True : txtOrgReceiptNo.Visible = True
            lblPreviousReceiptNo.Visible = True : txtPreviousReceiptNo.Visible = True
            txtConsolidateHash.Visible = True : lblConsolidateHash.Visible = True
            lbllUpdationMode.Visible = True : cboUpdationMode.Visible = True
            lblPreviousPeriodAck.Visible = False : txtPreviousAckNo.Visible = False
        End If
        ' Deductor, challan and transaction data are reloaded in this order after the fields are
        ' switched.
        LoadDeductorInfo()
        LoadChallanDetails()
        LoadAllTransaction(False)
L2:
        Exit Sub
Err:
        MsgBox("Error at frm143_NonSalaryTCS : cboReturnType_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L2
    End Sub

    Private Sub CheckCustomizeSectionTable()
        On Error GoTo Err
        DataGateway.CheckDatabaseConnection()
        Dim strsql, strTableName As String
        strTableName = "TDSForm143_CustomizeSection"
        ' On SQL Server, the table is created only when sys.Tables has no row with this name, so a
        ' second call returns early.
        strsql = "Select * from sys.Tables where name ='" & strTableName & "'"
        If blnIsMySql = False Then
            Dim dtrAns As SqlDataReader = Connect.GetReader(strsql)
            If dtrAns.HasRows = True Then
                ' The reader is closed on both paths before RunSql is used on the same connection
                ' helper.
                dtrAns.Close()
                Exit Sub
            End If
            dtrAns.Close()
            strsql = "CREATE TABLE [dbo]." & strTableName & "([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[SectionCode] [nvarchar](5) NULL,[FormType] [nvarchar](10) NULL,CONSTRAINT [PK_TDSForm143_CustomizeSection] PRIMARY KEY CLUSTERED" & _
                  "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            Connect.RunSql(strsql)
        Else
            ' On MySQL, IF NOT EXISTS makes a repeated create a no-op, so no existence check is
            ' needed first.
            strsql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(ID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,SectionCode nvarchar(5) NULL,FormType nvarchar(10) NULL ,PRIMARY KEY (`ID`));"
            Connect.RunSql(strsql)
        End If

L2:
        Exit Sub
Err:
        ' A failure in the check or in the create shows a message, and the method returns without
        ' retrying.
        MsgBox("Error at frm143_NonSalaryTCS : CheckCustomizeSectionTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L2
    End Sub

End Class
