' Keeps the challan's education cess and total boxes in step with the amount boxes as the user
' types. Editing income tax or surcharge recomputes the cess from their sum, at a rate chosen by
' the assessment year text. Writing the cess box then raises its own handler, so the total can be
' rebuilt twice per keystroke. Every handler rebuilds the total from all six boxes, each read with
' Val, so blank or non-numeric entries count as zero.
Imports System.Data.OleDb
Imports System.Object
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.mshtml
Imports WebDrivers
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Firefox
Imports OpenQA.Selenium.Interactions
Imports AxSHDocVw
Imports HtmlAgilityPack
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports MySql.Data.MySqlClient
Imports System.ServiceModel
Imports System.Web.Services
Imports System.Net.Mail
Imports System.Web
Imports Microsoft.Office.Interop
Imports OpenQA.Selenium.Support.UI
Imports System.Security.Cryptography
Imports OpenQA.Selenium.PhantomJS

Partial Public Class frmChallan280
    Inherits System.Windows.Forms.Form

    Private Sub txtIncomeTax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIncomeTax.TextChanged
        ' cboAY.Text is compared as a string, which orders these year ranges correctly because
        ' they share one fixed-width format. The first matching Case wins, so the 4% test must
        ' come before the broader 3% one.
        Select Case cboAY.Text
            ' Example: tax 10000 and surcharge 1000 in 2020-2021 give Math.Round(11000 * 0.04) =
            ' 440. Math.Round rounds halves to the even number.
            Case Is >= "2019-2020".ToString : txtEduCess.Text = Math.Round((Val(txtIncomeTax.Text) + Val(txtSurcharge.Text)) * 0.04)
            Case "2005-2006".ToString, "2006-2007".ToString, "2007-2008".ToString : txtEduCess.Text = Math.Round((Val(txtIncomeTax.Text) + Val(txtSurcharge.Text)) * 0.02)
            ' Years below 2005-2006, or text such as blank that matches no Case, leave the cess
            ' box unchanged.
            Case Is >= "2008-2009".ToString : txtEduCess.Text = Math.Round((Val(txtIncomeTax.Text) + Val(txtSurcharge.Text)) * 0.03)
        End Select
        ' The total is rebuilt here too because an unchanged cess text raises no TextChanged
        ' event.
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    ''' <summary>
    ''' Mirrors the income tax handler, so a change to either input updates the cess.
    ''' </summary>
    Private Sub txtSurcharge_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSurcharge.TextChanged
        Select Case cboAY.Text
            Case Is >= "2019-2020".ToString : txtEduCess.Text = Math.Round((Val(txtIncomeTax.Text) + Val(txtSurcharge.Text)) * 0.04)
            Case "2005-2006".ToString, "2006-2007".ToString, "2007-2008".ToString : txtEduCess.Text = Math.Round((Val(txtIncomeTax.Text) + Val(txtSurcharge.Text)) * 0.02)
            Case Is >= "2008-2009".ToString : txtEduCess.Text = Math.Round((Val(txtIncomeTax.Text) + Val(txtSurcharge.Text)) * 0.03)
        End Select
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    ''' <summary>
    ''' Fires on user edits and also when the tax or surcharge handlers write a new cess value.
    ''' </summary>
    Private Sub txtEduCess_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEduCess.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    Private Sub txtInterest_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInterest.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    Private Sub txtPenalty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPenalty.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    ''' <summary>
    ''' Interest, penalty and other feed only the total, never the cess.
    ''' </summary>
    Private Sub txtOther_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOther.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

End Class
