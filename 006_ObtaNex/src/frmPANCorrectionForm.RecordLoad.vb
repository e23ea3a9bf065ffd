' Shows one saved PAN correction record from TDS_NewPANForm on the form, deletes that record on
' request, and opens the online PAN correction page in frmWeb. The record is picked by the numeric
' ID held in lblID, so loading and deleting both need a number there before they run. Database
' reads and writes go through Connect.GetTable and Connect.RunSql, and FillCombo rebuilds the
' record list after a delete. Load and delete report errors in a message box and then stop. The
' online step ignores errors and keeps going to its last line.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Controls
Imports System.Drawing.Printing
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium

Partial Public Class frmPANCorrectionForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fetches the row whose ID equals lblID.Text and copies each column into its control. The ID
    ''' is joined into the SQL without quotes, so it must be numeric. An empty label gives "ID =",
    ''' and that query goes straight to the error handler.
    ''' </summary>
    Private Sub LoadNewPANForm()
        On Error GoTo Err_Handler
        Dim strQuery As String
        Dim tblForm49B As New DataTable

        strQuery = "Select * From TDS_NewPANForm Where ID =" & lblID.Text
        tblForm49B = Connect.GetTable(strQuery)

        ' When no row matches, nothing is cleared, so the controls keep the values they already
        ' had.
        If tblForm49B.Rows.Count > 0 Then


            With tblForm49B.Rows(0)
                ' NULL columns become an empty string, so a NULL PAN shows as "". IIf evaluates
                ' both branches, but reading .Item on a NULL column returns DBNull and does not
                ' throw.
                txtPAN.Text = IIf(IsDBNull(.Item("PAN")), "", .Item("PAN"))
                txtLastName.Text = IIf(IsDBNull(.Item("LastName1")), "", .Item("LastName1"))
                txtFirstName.Text = IIf(IsDBNull(.Item("FirstName1")), "", .Item("FirstName1"))
                txtMiddleName.Text = IIf(IsDBNull(.Item("MiddleName1")), "", .Item("MiddleName1"))
                txtCardName.Text = IIf(IsDBNull(.Item("NameOnPANCard")), "", .Item("NameOnPANCard"))
                txtFatherLastName.Text = IIf(IsDBNull(.Item("LastName2")), "", .Item("LastName2"))
                txtFatherFirstName.Text = IIf(IsDBNull(.Item("FirstName2")), "", .Item("FirstName2"))
                txtFatherMiddleName.Text = IIf(IsDBNull(.Item("MiddleName2")), "", .Item("MiddleName2"))
                ' The three mother-name columns are read only if the table has them. Every other
                ' column is read without a check, so a missing one ends the load partway, with the
                ' earlier controls already filled.
                If tblForm49B.Columns.Contains("MotherLastName") Then txtMotherLastName.Text = IIf(IsDBNull(.Item("MotherLastName")), "", .Item("MotherLastName"))
                If tblForm49B.Columns.Contains("MotherFirstName") Then txtMotherFirstName.Text = IIf(IsDBNull(.Item("MotherFirstName")), "", .Item("MotherFirstName"))
                If tblForm49B.Columns.Contains("MotherMiddleName") Then txtMotherMiddleName.Text = IIf(IsDBNull(.Item("MotherMiddleName")), "", .Item("MotherMiddleName"))
                ' The stored date goes into the masked box as plain text. The box's mask decides
                ' how that text is shown.
                mskDOB.Text = IIf(IsDBNull(.Item("DOB")), "", .Item("DOB"))
                txtOffName.Text = IIf(IsDBNull(.Item("OfficeName")), "", .Item("OfficeName"))
                txtOffFlat.Text = IIf(IsDBNull(.Item("Flat")), "", .Item("Flat"))
                txtOffPremises.Text = IIf(IsDBNull(.Item("PremicesName")), "", .Item("PremicesName"))
                txtRoad.Text = IIf(IsDBNull(.Item("Road")), "", .Item("Road"))
                txtOffTaluka.Text = IIf(IsDBNull(.Item("Area")), "", .Item("Area"))
                txtOffDist.Text = IIf(IsDBNull(.Item("Town")), "", .Item("Town"))

                ' The state is applied only when it exactly matches an item in the list. An
                ' unknown or NULL state clears the selection, so the box shows blank instead of
                ' free text.
                If cboState.Items.Contains(IIf(IsDBNull(.Item("State")), "", .Item("State"))) Then
                    cboState.Text = IIf(IsDBNull(.Item("State")), "", .Item("State"))
                Else
                    cboState.SelectedIndex = -1
                End If

                txtCountry.Text = IIf(IsDBNull(.Item("Country")), "", .Item("Country"))
                txtOffPIN.Text = IIf(IsDBNull(.Item("PINCode")), "", .Item("PINCode"))
                txtCountryCode.Text = IIf(IsDBNull(.Item("CountryCode")), "", .Item("CountryCode"))
                txtSTDCode.Text = IIf(IsDBNull(.Item("STDCode")), "", .Item("STDCode"))
                txtPhone.Text = IIf(IsDBNull(.Item("MobNo")), "", .Item("MobNo"))
                txtemailID.Text = IIf(IsDBNull(.Item("EmailID")), "", .Item("EmailID"))
                txtAADHAARnumber.Text = IIf(IsDBNull(.Item("AadharNo")), "", .Item("AadharNo"))
                ' ToString also turns DBNull into an empty string, which gives the same result as
                ' the IIf pattern used on the other lines.
                txtAadharName.Text = .Item("AadharName").ToString
                txtPAN1.Text = IIf(IsDBNull(.Item("PAN1")), "", .Item("PAN1"))
                txtPAN2.Text = IIf(IsDBNull(.Item("PAN2")), "", .Item("PAN2"))
                txtPAN3.Text = IIf(IsDBNull(.Item("PAN3")), "", .Item("PAN3"))
                txtName.Text = IIf(IsDBNull(.Item("VerificationName")), "", .Item("VerificationName"))
                txtCapacity.Text = IIf(IsDBNull(.Item("Capacity")), "", .Item("Capacity"))
                txtNoOfDoc.Text = IIf(IsDBNull(.Item("Enclosed")), "", .Item("Enclosed"))
                txtPLACE.Text = IIf(IsDBNull(.Item("Place")), "", .Item("Place"))
                mskVerifyDate.Text = IIf(IsDBNull(.Item("FormDate")), "", .Item("FormDate"))

                ' "1" or "2" selects the matching option. Any other value, NULL included, leaves
                ' both options as they were.
                Select Case IIf(IsDBNull(.Item("AddressForCommunication")), "", .Item("AddressForCommunication"))
                    Case "1"
                        optCommAddr1.Checked = True
                    Case "2"
                        optCommAddr2.Checked = True
                End Select

                ' A tick is set only when the stored value's text is exactly "1". "0", NULL, or a
                ' Boolean column that reads as "True" all clear the tick.
                If IIf(IsDBNull(.Item("Shri")), "", .Item("Shri")).ToString = "1" Then
                    chkPrefix1.Checked = True
                Else
                    chkPrefix1.Checked = False
                End If

                If IIf(IsDBNull(.Item("Smt")), "", .Item("Smt")).ToString = "1" Then
                    chkPrefix2.Checked = True
                Else
                    chkPrefix2.Checked = False
                End If

                If IIf(IsDBNull(.Item("Kumari")), "", .Item("Kumari")).ToString = "1" Then
                    chkPrefix3.Checked = True
                Else
                    chkPrefix3.Checked = False
                End If

                If IIf(IsDBNull(.Item("Ms")), "", .Item("Ms")).ToString = "1" Then
                    chkPrefix4.Checked = True
                Else
                    chkPrefix4.Checked = False
                End If

                ' The three sex boxes are set independently, so the row alone decides whether more
                ' than one ends up ticked.
                If IIf(IsDBNull(.Item("Male")), "", .Item("Male")).ToString = "1" Then
                    chkSexMale.Checked = True
                Else
                    chkSexMale.Checked = False
                End If

                If IIf(IsDBNull(.Item("Female")), "", .Item("Female")).ToString = "1" Then
                    chkSexFemale.Checked = True
                Else
                    chkSexFemale.Checked = False
                End If

                If IIf(IsDBNull(.Item("Transgender")), "", .Item("Transgender")).ToString = "1" Then
                    chkTransgender.Checked = True
                Else
                    chkTransgender.Checked = False
                End If

                ' Chk1 to Chk12 map one to one onto chk1 to chk12 and follow the same "1" rule.
                If IIf(IsDBNull(.Item("Chk1")), "", .Item("Chk1")).ToString = "1" Then
                    chk1.Checked = True
                Else
                    chk1.Checked = False
                End If


                If IIf(IsDBNull(.Item("Chk2")), "", .Item("Chk2")).ToString = "1" Then
                    chk2.Checked = True
                Else
                    chk2.Checked = False
                End If

                If IIf(IsDBNull(.Item("Chk3")), "", .Item("Chk3")).ToString = "1" Then
                    chk3.Checked = True
                Else
                    chk3.Checked = False
                End If


                If IIf(IsDBNull(.Item("Chk4")), "", .Item("Chk4")).ToString = "1" Then
                    chk4.Checked = True
                Else
                    chk4.Checked = False
                End If

                If IIf(IsDBNull(.Item("Chk5")), "", .Item("Chk5")).ToString = "1" Then
                    chk5.Checked = True
                Else
                    chk5.Checked = False
                End If

                If IIf(IsDBNull(.Item("Chk6")), "", .Item("Chk6")).ToString = "1" Then
                    chk6.Checked = True
                Else
                    chk6.Checked = False
                End If

                If IIf(IsDBNull(.Item("Chk7")), "", .Item("Chk7")).ToString = "1" Then
                    chk7.Checked = True
                Else
                    chk7.Checked = False
                End If

                If IIf(IsDBNull(.Item("Chk8")), "", .Item("Chk8")).ToString = "1" Then
                    chk8.Checked = True
                Else
                    chk8.Checked = False
                End If

                If IIf(IsDBNull(.Item("Chk9")), "", .Item("Chk9")).ToString = "1" Then
                    chk9.Checked = True
                Else
                    chk9.Checked = False
                End If

                If IIf(IsDBNull(.Item("Chk10")), "", .Item("Chk10")).ToString = "1" Then
                    chk10.Checked = True
                Else
                    chk10.Checked = False
                End If

                If IIf(IsDBNull(.Item("Chk11")), "", .Item("Chk11")).ToString = "1" Then
                    chk11.Checked = True
                Else
                    chk11.Checked = False
                End If

                If IIf(IsDBNull(.Item("Chk12")), "", .Item("Chk12")).ToString = "1" Then
                    chk12.Checked = True
                Else
                    chk12.Checked = False
                End If

                ' The Father's name / Mother's name ticks, on tables that have these columns.
                If tblForm49B.Columns.Contains("chkFather") Then
                    ' If the column is absent, the checkbox keeps whatever state it already had.
                    If IIf(IsDBNull(.Item("chkFather")), "", .Item("chkFather")).ToString = "1" Then
                        chkFatherName.Checked = True
                    Else
                        chkFatherName.Checked = False
                    End If
                End If

                If tblForm49B.Columns.Contains("chkMother") Then
                    If IIf(IsDBNull(.Item("chkMother")), "", .Item("chkMother")).ToString = "1" Then
                        chkMotherName.Checked = True
                    Else
                        chkMotherName.Checked = False
                    End If
                End If

            End With

        End If

Exit_Handler:
        Exit Sub
' Resume Exit_Handler clears the error and leaves the method. Controls filled before the failure
' keep their new values.
Err_Handler:
        MsgBox("Error at frmNewPANForm : LoadNewPANForm " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the selected record after the user confirms, then refreshes the record list.
    ''' </summary>
    Private Sub btnDeleteForm_Click(sender As Object, e As EventArgs) Handles btnDeleteForm.Click
        On Error GoTo Err_Handler

        Dim strQuery As String

        ' CheckTableForPANCorrection runs before anything else, even when no record is selected.
        CheckTableForPANCorrection()

        ' With no ID loaded, the click does nothing and shows no message.
        If lblID.Text = "" Then
        Else
            If MsgBox("Do you want to delete Selected PAN Correction Form ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "TaxPro e-TDS - Form No. 49B") = MsgBoxResult.Yes Then
                ' Str turns the label text into a number and back into text, adding a leading
                ' space for positive values ("12" becomes " 12"). Non-numeric text raises an
                ' error, which goes to the handler before any delete runs.
                strQuery = "DELETE FROM TDS_NewPANForm Where ID = " & Str(lblID.Text) & " "
                Connect.RunSql(strQuery)

                MsgBox("Deleted Successfully", MsgBoxStyle.Information)
                ' Rebuilding the list removes the deleted record so it can't be chosen again.
                FillCombo()
            End If
        End If
Exit_Handler:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmForm49B : btnDeleteForm_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub

    Private Sub btnAnnexureABC_Click(sender As Object, e As EventArgs)


    End Sub

    ''' <summary>
    ''' Opens the online PAN correction page, seeds the applicant status from the PAN, and submits
    ''' the page's first step.
    ''' </summary>
    Private Sub btnOnlineForm_Click(sender As Object, e As EventArgs) Handles btnOnlineForm.Click

        ' Resume Next makes any failing statement, such as a missing page element, fall through to
        ' the next one. Because of this the cursor is still reset at the end.
        On Error Resume Next
        ' Only a licensed copy whose product is ETDS_STANDARD and whose standard flag is False is
        ' stopped here. Every other combination goes on to the browser.
        If TaxPro_TDS.blnETDSStandard = False And TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.LIC_VERSION Then

            Select Case TaxPro_TDS.LicenseProduct
                Case TaxPro_TDS.License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Online Form Submission available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub

            End Select


        End If


        Me.Cursor = Cursors.WaitCursor

        frmWeb.Show()
        frmWeb.BringToFront()
        frmWeb.WebBrowser1.Navigate("https://tin.tin.nsdl.com/pan/correction.html")


        ' Both loops pump window messages until the browser is idle and the page reports Complete.
        ' Without them, GetElementById could run before the elements exist. Neither loop has a
        ' timeout.
        While frmWeb.WebBrowser1.IsBusy
            System.Windows.Forms.Application.DoEvents()
        End While

        'Wait until page is completely loaded
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            System.Windows.Forms.Application.DoEvents()
        End While

        If txtPAN.Text <> "" Then
            With frmWeb.WebBrowser1

            ' The fourth character of the PAN (index 3) is written as the status value, so
            ' "ABCPX1234F" gives "P". A PAN shorter than four characters makes Substring throw,
            ' and that statement is skipped.
            .Document.GetElementById("PAN_APPLCNT_STATUS").SetAttribute("Value", txtPAN.Text.Substring(3, 1))
            ' Raising onchange lets the page's own script react as if the user had chosen the
            ' value.
            .Document.GetElementById("PAN_APPLCNT_STATUS").RaiseEvent("onchange")

            End With
        End If


        ' Submit is clicked whether or not a PAN was entered. With an empty PAN, the page receives
        ' no status value.
        frmWeb.WebBrowser1.Document.GetElementById("submit").InvokeMember("click")


        ' Restores the normal cursor that was replaced by the wait cursor at the start.
        Me.Cursor = Cursors.Default

    End Sub

End Class
