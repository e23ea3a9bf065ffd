' Fills the Form 26QC entry controls from one saved record in TDS_Form26QC, matched by the current
' assessee number, the financial year in lblFY and the month in cboMonth. checkForm26QCTable runs
' before the query, which is built as text and run through Connect.GetTable. Only the first
' returned row is read. Null columns become empty text, zero, cleared combo selections or
' unchanged controls, depending on the field. When no row matches, every control keeps whatever it
' showed before. Any runtime error ends the load with a message box, so controls filled before the
' error keep their new values.
Partial Public Class frmForm26QC
    Inherits System.Windows.Forms.Form

    Private Sub LoadForm26QC()
        ' Any runtime error below jumps to err_handler, which reports it and leaves through Ex, so
        ' there is no partial rollback of controls already assigned.
        On Error GoTo err_handler

        Dim rsData As New DataTable
        Dim strSQL As String

        ' This is called before the SELECT is built and run, so whatever it prepares for
        ' TDS_Form26QC is in place before the table is read.
        checkForm26QCTable()
        ' Single quotes in the year and month text are doubled so they stay inside their SQL
        ' string literals, e.g. a month text of ab'c is sent as 'ab''c'. AssesseeNo is appended
        ' unquoted as a number.
        strSQL = "Select * From TDS_Form26QC Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY = '" & Replace(lblFY.Text, "'", "''") & "' And ForMonth ='" & Replace(cboMonth.Text, "'", "''") & "'"

        rsData = Connect.GetTable(strSQL)
        ' With zero rows nothing is assigned, so fields from an earlier load or from user edits
        ' remain. With several matches, only Rows(0) is used.
        If rsData.Rows.Count > 0 Then
            ' Each IIf turns a DBNull column into "" before assignment. Both IIf branches are
            ' evaluated, but indexing the row does not fail on DBNull.
            txtTenantPAN.Text = IIf(IsDBNull(rsData.Rows(0)("TenantPAN")), "", rsData.Rows(0)("TenantPAN"))
            ' For combo boxes an empty or null value clears the selection with SelectedIndex = -1
            ' instead of assigning empty Text, so no earlier item stays selected. The same pattern
            ' repeats for each combo below.
            If IIf(IsDBNull(rsData.Rows(0)("TenantPANCatagory")), "", rsData.Rows(0)("TenantPANCatagory")).ToString = "" Then
                cboTenantPANCategory.SelectedIndex = -1
            Else
                cboTenantPANCategory.Text = IIf(IsDBNull(rsData.Rows(0)("TenantPANCatagory")), "", rsData.Rows(0)("TenantPANCatagory"))
            End If
            txtTenantFullName.Text = IIf(IsDBNull(rsData.Rows(0)("TenantName")), "", rsData.Rows(0)("TenantName"))
            If IIf(IsDBNull(rsData.Rows(0)("MoreThanOneTenant")), "", rsData.Rows(0)("MoreThanOneTenant")).ToString = "" Then
                cboTenant.SelectedIndex = -1
            Else
                cboTenant.Text = IIf(IsDBNull(rsData.Rows(0)("MoreThanOneTenant")), "", rsData.Rows(0)("MoreThanOneTenant"))
            End If
            txtTenantPremises.Text = IIf(IsDBNull(rsData.Rows(0)("TenantPremises")), "", rsData.Rows(0)("TenantPremises"))
            txtTenantFlat.Text = IIf(IsDBNull(rsData.Rows(0)("TenantFlat")), "", rsData.Rows(0)("TenantFlat"))
            txtTenantRoad.Text = IIf(IsDBNull(rsData.Rows(0)("TenantRoad")), "", rsData.Rows(0)("TenantRoad"))
            txtTenantCity.Text = IIf(IsDBNull(rsData.Rows(0)("TenantCity")), "", rsData.Rows(0)("TenantCity"))
            If IIf(IsDBNull(rsData.Rows(0)("TenantState")), "", rsData.Rows(0)("TenantState")).ToString = "" Then
                cboTenantState.SelectedIndex = -1
            Else
                cboTenantState.Text = IIf(IsDBNull(rsData.Rows(0)("TenantState")), "", rsData.Rows(0)("TenantState"))

            End If
            txtTenantPIN.Text = IIf(IsDBNull(rsData.Rows(0)("TenantPIN")), "", rsData.Rows(0)("TenantPIN"))
            txtTenantEmail.Text = IIf(IsDBNull(rsData.Rows(0)("TenantEmailID")), "", rsData.Rows(0)("TenantEmailID"))
            txtTenantMobileNo.Text = IIf(IsDBNull(rsData.Rows(0)("TenantMobileNo")), "", rsData.Rows(0)("TenantMobileNo"))
            txtLandlordPAN.Text = IIf(IsDBNull(rsData.Rows(0)("LandlordPAN")), "", rsData.Rows(0)("LandlordPAN"))
            If IIf(IsDBNull(rsData.Rows(0)("LandlordPANCatagory")), "", rsData.Rows(0)("LandlordPANCatagory")).ToString = "" Then
                cboLandlordPANCategory.SelectedIndex = -1
            Else
                cboLandlordPANCategory.Text = IIf(IsDBNull(rsData.Rows(0)("LandlordPANCatagory")), "", rsData.Rows(0)("LandlordPANCatagory"))
            End If
            txtLandlordFullName.Text = IIf(IsDBNull(rsData.Rows(0)("LandlordName")), "", rsData.Rows(0)("LandlordName"))
            If IIf(IsDBNull(rsData.Rows(0)("MoreThanOneLandlord")), "", rsData.Rows(0)("MoreThanOneLandlord")).ToString = "" Then
                cboLandlord.SelectedIndex = -1
            Else
                cboLandlord.Text = IIf(IsDBNull(rsData.Rows(0)("MoreThanOneLandlord")), "", rsData.Rows(0)("MoreThanOneLandlord"))
            End If
            txtLandlordPremises.Text = IIf(IsDBNull(rsData.Rows(0)("LandlordPremises")), "", rsData.Rows(0)("LandlordPremises"))
            txtLandlordFlat.Text = IIf(IsDBNull(rsData.Rows(0)("LandlordFlat")), "", rsData.Rows(0)("LandlordFlat"))
            txtLandlordRoad.Text = IIf(IsDBNull(rsData.Rows(0)("LandlordRoad")), "", rsData.Rows(0)("LandlordRoad"))
            txtLandlordCity.Text = IIf(IsDBNull(rsData.Rows(0)("LandlordCity")), "", rsData.Rows(0)("LandlordCity"))
            If IIf(IsDBNull(rsData.Rows(0)("LandlordState")), "", rsData.Rows(0)("LandlordState")).ToString = "" Then
                cboLandlordState.SelectedIndex = -1
            Else
                cboLandlordState.Text = IIf(IsDBNull(rsData.Rows(0)("LandlordState")), "", rsData.Rows(0)("LandlordState"))

            End If
            txtLandlordPIN.Text = IIf(IsDBNull(rsData.Rows(0)("LandlordPIN")), "", rsData.Rows(0)("LandlordPIN"))
            txtLandlordEmail.Text = IIf(IsDBNull(rsData.Rows(0)("LandlordEmailID")), "", rsData.Rows(0)("LandlordEmailID"))
            txtLandlordMobileNo.Text = IIf(IsDBNull(rsData.Rows(0)("LandlordMobileNo")), "", rsData.Rows(0)("LandlordMobileNo"))
            txtPropertyPremises.Text = IIf(IsDBNull(rsData.Rows(0)("PropertyPremises")), "", rsData.Rows(0)("PropertyPremises"))
            txtPropertyFlat.Text = IIf(IsDBNull(rsData.Rows(0)("PropertyFlat")), "", rsData.Rows(0)("PropertyFlat"))
            txtPropertyRoad.Text = IIf(IsDBNull(rsData.Rows(0)("PropertyRoad")), "", rsData.Rows(0)("PropertyRoad"))
            txtPropertyCity.Text = IIf(IsDBNull(rsData.Rows(0)("PropertyCity")), "", rsData.Rows(0)("PropertyCity"))
            If IIf(IsDBNull(rsData.Rows(0)("PropertyState")), "", rsData.Rows(0)("PropertyState")).ToString = "" Then
                cboPropertyState.SelectedIndex = -1
            Else
                cboPropertyState.Text = IIf(IsDBNull(rsData.Rows(0)("PropertyState")), "", rsData.Rows(0)("PropertyState"))

            End If
            txtPropertyPIN.Text = IIf(IsDBNull(rsData.Rows(0)("PropertyPIN")), "", rsData.Rows(0)("PropertyPIN"))
            If IIf(IsDBNull(rsData.Rows(0)("PaymentType")), "", rsData.Rows(0)("PaymentType")).ToString = "" Then
                cboPayementType.SelectedIndex = -1
            Else
                cboPayementType.Text = IIf(IsDBNull(rsData.Rows(0)("PaymentType")), "", rsData.Rows(0)("PaymentType"))

            End If
            ' Dates are copied only when the stored value's text parses with IsDate. Otherwise the
            ' masked box keeps its previous content.
            If IsDate(IIf(IsDBNull(rsData.Rows(0)("DepositDate")), "", rsData.Rows(0)("DepositDate")).ToString) = True Then
                ' A DBNull value makes the IsDate test above fail, so this line only runs with a
                ' real value and the mask placeholder branch is never taken here.
                txtDepositDate.Text = IIf(IsDBNull(rsData.Rows(0)("DepositDate")), "__/__/____", rsData.Rows(0)("DepositDate"))
            End If
            If IsDate(IIf(IsDBNull(rsData.Rows(0)("AgreementDate")), "", rsData.Rows(0)("AgreementDate")).ToString) = True Then
                txtAgreementDate.Text = IIf(IsDBNull(rsData.Rows(0)("AgreementDate")), "", rsData.Rows(0)("AgreementDate"))
            End If
            ' Val turns the stored value into a number before display. Null becomes "" and then 0,
            ' and text with a leading number keeps only that part, e.g. "12.5x" shows 12.5.
            txtTotalConsideration.Text = Val(IIf(IsDBNull(rsData.Rows(0)("TotalConsideration")), "", rsData.Rows(0)("TotalConsideration")))
            txtTotalAmtPaid.Text = Val(IIf(IsDBNull(rsData.Rows(0)("TotalAmtPaid")), "", rsData.Rows(0)("TotalAmtPaid")))
            txtTDS.Text = Val(IIf(IsDBNull(rsData.Rows(0)("TDS")), "", rsData.Rows(0)("TDS")))
            txtTDSPer.Text = Val(IIf(IsDBNull(rsData.Rows(0)("TDSRate")), "", rsData.Rows(0)("TDSRate")))
            txtInterest.Text = Val(IIf(IsDBNull(rsData.Rows(0)("Interest")), "", rsData.Rows(0)("Interest")))
            txtFee.Text = Val(IIf(IsDBNull(rsData.Rows(0)("Fee")), "", rsData.Rows(0)("Fee")))
            txtTotalPayment.Text = Val(IIf(IsDBNull(rsData.Rows(0)("TotalPayement")), "", rsData.Rows(0)("TotalPayement")))
            txtAckNo.Text = IIf(IsDBNull(rsData.Rows(0)("AckNo")), "", rsData.Rows(0)("AckNo"))

            ' The tax-applicable flag is read differently per backend. It is compared with the
            ' strings "True"/"False" unless blnIsMySql is set, and with 1/0 when it is. Any other
            ' value, or null, leaves both option buttons as they were.
            If blnIsMySql = False Then
                If Not IsDBNull(rsData.Rows(0)("TaxApplicableCode")) Then
                    If rsData.Rows(0)("TaxApplicableCode") = "True" Then
                        optMajor1.Checked = True
                    ElseIf rsData.Rows(0)("TaxApplicableCode") = "False" Then
                        optMajor2.Checked = True
                    End If
                End If
            Else
                If Not IsDBNull(rsData.Rows(0)("TaxApplicableCode")) Then
                    If rsData.Rows(0)("TaxApplicableCode") = 1 Then
                        optMajor1.Checked = True
                    ElseIf rsData.Rows(0)("TaxApplicableCode") = 0 Then
                        optMajor2.Checked = True
                    End If
                End If
            End If
            ' PaymentMode sets the two checkboxes as a mutually exclusive pair: "True" selects the
            ' simultaneous one and clears the other, and "False" does the reverse. Null or any
            ' other value leaves both untouched.
            If Not IsDBNull(rsData.Rows(0)("PaymentMode")) Then
                If rsData.Rows(0)("PaymentMode") = "True" Then
                    chkSimultaneousetax.Checked = True
                    chketaxPayment.Checked = False
                ElseIf rsData.Rows(0)("PaymentMode") = "False" Then
                    chketaxPayment.Checked = True
                    chkSimultaneousetax.Checked = False
                End If
            End If
        End If

' Both the normal path and the error path leave the method through this label.
Ex:
        Exit Sub
err_handler:
        ' The message names the form and routine and appends Err.Description, shown with the
        ' information icon rather than as an error.
        MsgBox("Error at frmForm26QC: LoadForm26QC" & vbCrLf & Err.Description, vbInformation)
        ' Resume clears the pending error and continues at Ex, so the caller never sees an
        ' exception from this load.
        Resume Ex

    End Sub

End Class
