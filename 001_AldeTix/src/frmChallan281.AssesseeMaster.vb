' Fills this challan form's controls from the fields of frmAssesseeIndex and the shared
' strAssesseeName, so the index form must already hold the chosen assessee when FillMaster runs.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared

Partial Public Class frmChallan281
    Inherits System.Windows.Forms.Form

#Region "Master"

    Private Sub FillMaster()
        ' Any assignment that fails is skipped and the remaining fields are still copied.
        On Error Resume Next

        txtTAN.Text = frmAssesseeIndex.txtTAN.Text
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtName.Text = strAssesseeName
        txtAddress1.Text = frmAssesseeIndex.txtFlat.Text
        txtAddress2.Text = frmAssesseeIndex.txtPremises.Text
        txtAddress3.Text = frmAssesseeIndex.txtRoad.Text
        txtAddress4.Text = frmAssesseeIndex.txtArea.Text
        ' Differing city and district are joined, e.g. "Andheri" and "Mumbai" give "Andheri
        ' Mumbai"; Trim drops the space when either one is blank.
        If (frmAssesseeIndex.txtCity.Text <> frmAssesseeIndex.txtDistrict.Text) Then
            txtAddress5.Text = Trim(frmAssesseeIndex.txtCity.Text & " " & frmAssesseeIndex.txtDistrict.Text)
        Else
            If frmAssesseeIndex.txtCity.Text = "" Then
                txtAddress5.Text = frmAssesseeIndex.txtDistrict.Text
            Else
                txtAddress5.Text = frmAssesseeIndex.txtCity.Text
            End If
        End If
        txtPin.Text = frmAssesseeIndex.mskPIN.Text
        cboState.Text = frmAssesseeIndex.cboState.Text
        radTaxPayer.Checked = True
        ' Joins the STD code and number with a hyphen, so two blank fields give "-".
        txtPhone.Text = frmAssesseeIndex.txtSTD1.Text & "-" & frmAssesseeIndex.txtPhone1.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtMobile.Text = frmAssesseeIndex.txtMobile1.Text
        cboAY.Text = frmAssesseeIndex.cboFY.Text
        ' Only the exact text "Company" selects the company option; any other text, including
        ' empty, selects non-company.
        If frmAssesseeIndex.cboDeductorType.Text = "Company" Then
            radCompany.Checked = True
        Else
            radNonCompany.Checked = True
        End If
        cboResStatus.Text = frmAssesseeIndex.cboResStatus.Text
    End Sub

#End Region

End Class
