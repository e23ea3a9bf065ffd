' Fills the Form 15G entry screen from one TDS_Form15G row and clears it again for a new entry.
' LoadForm15G reads the row whose ID is in lblID and copies each column into its text box, combo
' box or schedule checkbox, turning nulls into empty text. ResetForm blanks the header fields,
' unticks the five schedule boxes and rebuilds each of the five grids with five empty rows. Two
' focus handlers select the whole PAN and flat text on entry, so typing replaces it.
Partial Public Class FrmForm15GOld
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Any failure jumps to L1, which shows the error and resumes at L0 to leave the sub. Controls
    ''' filled before the failing step keep their new values, and the rest are not touched.
    ''' </summary>
    Private Sub LoadForm15G()
        On Error GoTo L1
        Dim dt As New DataTable
        DataGateway.CheckDatabaseConnection()
        checkForm15GTable()
        ' Val keeps only the leading number of the label text. So "12" gives ID = 12, "12a" also
        ' gives 12, and an empty label gives ID = 0. The number is placed directly into the SQL
        ' text.
        Dim strSQL = "Select * From TDS_Form15G Where ID = " & Val(lblID.Text).ToString & ""
        dt = Connect.GetTable(strSQL)
        ' Only the first returned row is read. When no row matches, every control keeps what it
        ' already showed.
        If dt.Rows.Count > 0 Then
            ' IIf evaluates both of its branches. A DBNull column yields an empty string, and any
            ' other value is converted to text when assigned.
            txtNameOfAssessee.Text = IIf(IsDBNull(dt.Rows(0)("NameOfAssessee")), "", dt.Rows(0)("NameOfAssessee"))
            lblFY.Text = IIf(IsDBNull(dt.Rows(0)("FY")), "", dt.Rows(0)("FY"))
            ' txtName is filled from the same NameOfAssessee column as txtNameOfAssessee, so both
            ' show one value.
            txtName.Text = IIf(IsDBNull(dt.Rows(0)("NameOfAssessee")), "", dt.Rows(0)("NameOfAssessee"))
            txtPAN.Text = IIf(IsDBNull(dt.Rows(0)("PAN")), "", dt.Rows(0)("PAN"))
            txtArea.Text = IIf(IsDBNull(dt.Rows(0)("Area")), "", dt.Rows(0)("Area"))
            txtFlat.Text = IIf(IsDBNull(dt.Rows(0)("Flat")), "", dt.Rows(0)("Flat"))
            txtPremises.Text = IIf(IsDBNull(dt.Rows(0)("Premises")), "", dt.Rows(0)("Premises"))
            txtRoad.Text = IIf(IsDBNull(dt.Rows(0)("Road")), "", dt.Rows(0)("Road"))
            txtPIN.Text = IIf(IsDBNull(dt.Rows(0)("PIN")), "", dt.Rows(0)("PIN"))
            txtCity.Text = IIf(IsDBNull(dt.Rows(0)("Town")), "", dt.Rows(0)("Town"))
            txtEmail.Text = IIf(IsDBNull(dt.Rows(0)("Email")), "", dt.Rows(0)("Email"))
            ' A null or empty state clears the selection with SelectedIndex -1 instead of
            ' assigning empty text to the combo box.
            If IIf(IsDBNull(dt.Rows(0)("state")), "", dt.Rows(0)("state")) <> "" Then
                cmbState.Text = dt.Rows(0)("state")
            Else
                cmbState.SelectedIndex = -1
            End If
            txtNameOfBusiness.Text = IIf(IsDBNull(dt.Rows(0)("NameOfBusiness")), "", dt.Rows(0)("NameOfBusiness"))
            txtPresentWard.Text = IIf(IsDBNull(dt.Rows(0)("PWard")), "", dt.Rows(0)("PWard"))
            txtLastAssessement.Text = IIf(IsDBNull(dt.Rows(0)("LAssessementYear")), "", dt.Rows(0)("LAssessementYear"))
            txtWard.Text = IIf(IsDBNull(dt.Rows(0)("Ward")), "", dt.Rows(0)("Ward"))
            txtresi.Text = IIf(IsDBNull(dt.Rows(0)("RStatus")), "", dt.Rows(0)("RStatus"))
            txtMobile.Text = IIf(IsDBNull(dt.Rows(0)("Mobile")), "", dt.Rows(0)("Mobile"))
            txtSTD.Text = IIf(IsDBNull(dt.Rows(0)("STD")), "", dt.Rows(0)("STD"))
            txtTelephone.Text = IIf(IsDBNull(dt.Rows(0)("Telephone")), "", dt.Rows(0)("Telephone"))
            txtAOCode.Text = IIf(IsDBNull(dt.Rows(0)("AOCode")), "", dt.Rows(0)("AOCode"))
            txtAOType.Text = IIf(IsDBNull(dt.Rows(0)("AOType")), "", dt.Rows(0)("AOType"))
            txtRangeCode.Text = IIf(IsDBNull(dt.Rows(0)("RangeCode")), "", dt.Rows(0)("RangeCode"))
            txtAONo.Text = IIf(IsDBNull(dt.Rows(0)("AONo")), "", dt.Rows(0)("AONo"))
            txtPAOCode.Text = IIf(IsDBNull(dt.Rows(0)("PAOCode")), "", dt.Rows(0)("PAOCode"))
            txtPAOType.Text = IIf(IsDBNull(dt.Rows(0)("PAOType")), "", dt.Rows(0)("PAOType"))
            txtPRangeCode.Text = IIf(IsDBNull(dt.Rows(0)("PRangeCode")), "", dt.Rows(0)("PRangeCode"))
            txtPAONo.Text = IIf(IsDBNull(dt.Rows(0)("PAONo")), "", dt.Rows(0)("PAONo"))
            txtJurisdictional.Text = IIf(IsDBNull(dt.Rows(0)("Jurisdictional")), "", dt.Rows(0)("Jurisdictional"))
            ' The column name ETotalncome is used as it stands, so the lookup depends on the
            ' table's column being spelled the same way.
            txtETotalIncome.Text = IIf(IsDBNull(dt.Rows(0)("ETotalncome")), "", dt.Rows(0)("ETotalncome"))
            txtDate.Text = IIf(IsDBNull(dt.Rows(0)("Date1")), "", dt.Rows(0)("Date1"))
            ' cmbStatus gets its text directly. A null Status therefore sets empty text, rather
            ' than the SelectedIndex reset used for state and Status2.
            cmbStatus.Text = IIf(IsDBNull(dt.Rows(0)("Status")), "", dt.Rows(0)("Status"))
            txtNameOfPerson.Text = IIf(IsDBNull(dt.Rows(0)("NameOfPerson")), "", dt.Rows(0)("NameOfPerson"))
            txtTANOfPerson.Text = IIf(IsDBNull(dt.Rows(0)("TAN2")), "", dt.Rows(0)("TAN2"))
            txtPanOfPerson.Text = IIf(IsDBNull(dt.Rows(0)("PAN2")), "", dt.Rows(0)("PAN2"))
            txtAddress.Text = IIf(IsDBNull(dt.Rows(0)("Address2")), "", dt.Rows(0)("Address2"))
            txtEmail2.Text = IIf(IsDBNull(dt.Rows(0)("Email2")), "", dt.Rows(0)("Email2"))
            txtTelephone2.Text = IIf(IsDBNull(dt.Rows(0)("Telephone2")), "", dt.Rows(0)("Telephone2"))
            txtSTD2.Text = IIf(IsDBNull(dt.Rows(0)("STD2")), "", dt.Rows(0)("STD2"))
            txtmobile2.Text = IIf(IsDBNull(dt.Rows(0)("Mobile2")), "", dt.Rows(0)("Mobile2"))
            txtperiod.Text = IIf(IsDBNull(dt.Rows(0)("Period2")), "", dt.Rows(0)("Period2"))
            txtDateofdeclaration.Text = IIf(IsDBNull(dt.Rows(0)("DeclarationDate")), "", dt.Rows(0)("DeclarationDate"))
            txtDateofIncomecredited.Text = IIf(IsDBNull(dt.Rows(0)("DateofIncome2")), "", dt.Rows(0)("DateofIncome2"))
            txtdateofdeclaration2.Text = IIf(IsDBNull(dt.Rows(0)("DateOfDistribution2")), "", dt.Rows(0)("DateOfDistribution2"))
            txtDate2.Text = IIf(IsDBNull(dt.Rows(0)("Date2")), "", dt.Rows(0)("Date2"))
            txtaccountnumber.Text = IIf(IsDBNull(dt.Rows(0)("AccNo2")), "", dt.Rows(0)("AccNo2"))
            txtcom2.Text = IIf(IsDBNull(dt.Rows(0)("Commissioner2")), "", dt.Rows(0)("Commissioner2"))
            txtplace2.Text = IIf(IsDBNull(dt.Rows(0)("Place2")), "", dt.Rows(0)("Place2"))

            txtAmountOfIncome.Text = IIf(IsDBNull(dt.Rows(0)("AmountOfIncome")), "", dt.Rows(0)("AmountOfIncome"))
            txtEstimatedTotalIncomeFromSources.Text = IIf(IsDBNull(dt.Rows(0)("EstimatedIncomeFromSource")), "", dt.Rows(0)("EstimatedIncomeFromSource"))
            ' Status2 follows the same rule as state: its text when present, and no selection when
            ' it is null or empty.
            If Not IIf(IsDBNull(dt.Rows(0)("Status2")), "", dt.Rows(0)("Status2")) = "" Then
                cmbStatus2.Text = dt.Rows(0)("Status2")
            Else
                cmbStatus2.SelectedIndex = -1
            End If
            ' DateofDeclaration2 is shown only when DeclarationDate above gave no value, so the
            ' stored declaration date is kept.
            If txtDateofdeclaration.Text = "" Then txtDateofdeclaration.Text = IIf(IsDBNull(dt.Rows(0)("DateofDeclaration2")), "", dt.Rows(0)("DateofDeclaration2"))
            ' Place1 fills txtplace, while Place2 above went to txtplace2.
            txtplace.Text = IIf(IsDBNull(dt.Rows(0)("Place1")), "", dt.Rows(0)("Place1"))

            ' Schedule flags are stored in two forms. Without MySQL the column is compared with
            ' the text "True"; with MySQL it is compared with 1. A null flag leaves the checkbox
            ' as it was; the pick handler clears the ticks with ResetForm before this load.
            If Not IsDBNull(dt.Rows(0)("chkSch1")) Then
                ' For example, on MySQL a stored 1 ticks chkShedule1 and 0 unticks it. Otherwise
                ' only the text True ticks it, and any other text unticks it.
                If Not TaxPro_TDS.blnIsMySql Then
                    If dt.Rows(0)("chkSch1") = "True" Then
                        chkShedule1.Checked = True
                    Else
                        chkShedule1.Checked = False
                    End If
                Else
                    If dt.Rows(0)("chkSch1") = 1 Then
                        chkShedule1.Checked = True
                    Else
                        chkShedule1.Checked = False
                    End If
                End If
            End If
            ' Schedules 2 to 5 repeat the same test, each on its own chkSchN column and
            ' chkSheduleN box.
            If Not IsDBNull(dt.Rows(0)("chkSch2")) Then
                If Not TaxPro_TDS.blnIsMySql Then
                    If dt.Rows(0)("chkSch2") = "True" Then
                        chkShedule2.Checked = True
                    Else
                        chkShedule2.Checked = False
                    End If
                Else
                    If dt.Rows(0)("chkSch2") = 1 Then
                        chkShedule2.Checked = True
                    Else
                        chkShedule2.Checked = False
                    End If
                End If
            End If
            If Not IsDBNull(dt.Rows(0)("chkSch3")) Then
                If Not TaxPro_TDS.blnIsMySql Then
                    If dt.Rows(0)("chkSch3") = "True" Then
                        chkShedule3.Checked = True
                    Else
                        chkShedule3.Checked = False
                    End If
                Else
                    If dt.Rows(0)("chkSch3") = 1 Then
                        chkShedule3.Checked = True
                    Else
                        chkShedule3.Checked = False
                    End If
                End If
            End If
            If Not IsDBNull(dt.Rows(0)("chkSch4")) Then
                If Not TaxPro_TDS.blnIsMySql Then
                    If dt.Rows(0)("chkSch4") = "True" Then
                        chkShedule4.Checked = True
                    Else
                        chkShedule4.Checked = False
                    End If
                Else
                    If dt.Rows(0)("chkSch4") = 1 Then
                        chkShedule4.Checked = True
                    Else
                        chkShedule4.Checked = False
                    End If
                End If
            End If
            If Not IsDBNull(dt.Rows(0)("chkSch5")) Then
                If Not TaxPro_TDS.blnIsMySql Then
                    If dt.Rows(0)("chkSch5") = "True" Then
                        chkShedule5.Checked = True
                    Else
                        chkShedule5.Checked = False
                    End If
                Else
                    If dt.Rows(0)("chkSch5") = 1 Then
                        chkShedule5.Checked = True
                    Else
                        chkShedule5.Checked = False
                    End If
                End If
            End If
        End If
' L0 is the single exit, reached both after a normal load and after an error has been reported.
L0:
        Exit Sub
L1:
        ' The message carries Err.Description. Resume L0 then clears the error state and leaves
        ' the sub.
        MsgBox("Error at frmForm15G : LoadForm15G" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Clears the main entry fields, the schedule ticks and the grids before another record is
    ''' entered or loaded. Only the controls listed here change. The second-party fields such as
    ''' txtNameOfPerson, txtEmail2 and txtplace2, the date boxes, txtAmountOfIncome, cmbStatus2 and
    ''' lblFY keep their text.
    ''' </summary>
    Private Sub ResetForm()
        txtNameOfAssessee.Text = ""
        txtFlat.Text = ""
        txtArea.Text = ""
        txtPIN.Text = ""
        txtEmail.Text = ""
        txtNameOfBusiness.Text = ""
        txtWard.Text = ""
        txtPresentWard.Text = ""
        ' Combo boxes are cleared by setting SelectedIndex to -1, which leaves them with no
        ' selected item.
        cmbStatus.SelectedIndex = -1
        txtPAN.Text = ""
        txtPremises.Text = ""
        txtRoad.Text = ""
        txtCity.Text = ""
        cmbState.SelectedIndex = -1
        txtSTD.Text = ""
        txtTelephone.Text = ""
        txtMobile.Text = ""
        txtLastAssessement.Text = ""
        txtresi.Text = ""
        txtAOCode.Text = ""
        txtAOType.Text = ""
        txtRangeCode.Text = ""
        txtAONo.Text = ""
        txtPAOCode.Text = ""
        txtPAOType.Text = ""
        txtPRangeCode.Text = ""
        txtPAONo.Text = ""
        txtJurisdictional.Text = ""
        txtEstimatedTotalIncomeFromSources.Text = ""
        txtETotalIncome.Text = ""
        chkShedule1.Checked = False
        chkShedule2.Checked = False
        chkShedule3.Checked = False
        chkShedule4.Checked = False
        chkShedule5.Checked = False
        ' Setting RowCount to 0 first drops every existing row along with its cell contents.
        ' Setting it back to 5 gives five fresh empty rows, so a sheet that had 8 filled rows ends
        ' with 5 blank ones.
        SprAccount_Sheet1.RowCount = 0
        SprAccount_Sheet1.RowCount = 5
        sprSecurities_Sheet1.RowCount = 0
        sprSecurities_Sheet1.RowCount = 5
        sprShares_Sheet1.RowCount = 0
        sprShares_Sheet1.RowCount = 5
        sprSums_Sheet1.RowCount = 0
        sprSums_Sheet1.RowCount = 5
        sprUnits_Sheet1.RowCount = 0
        sprUnits_Sheet1.RowCount = 5
        ' The grid totals are blanked along with their grids, so no old sum remains beside the
        ' empty rows.
        txtSecuritiesAmtTotal.Text = ""
        txtSumsAmtTotal.Text = ""
        txtUnitsIncomeTotal.Text = ""
        txtAccountsAmtTotal.Text = ""
        txtFaceValueTotal.Text = ""
        txtName.Text = ""
        txtplace.Text = ""
    End Sub

    ''' <summary>
    ''' Selecting the whole PAN on focus lets a new value be typed over the old one without clearing
    ''' it first.
    ''' </summary>
    Private Sub txtPAN_GotFocus(sender As Object, e As EventArgs) Handles txtPAN.GotFocus
        txtPAN.SelectAll()
    End Sub

    ''' <summary>
    ''' The flat field gets the same select-all behaviour, so typing on entry replaces its whole
    ''' content.
    ''' </summary>
    Private Sub txtFlat_GotFocus(sender As Object, e As EventArgs) Handles txtFlat.GotFocus
        txtFlat.SelectAll()
    End Sub

End Class
