' Challan 284 stands nowhere in the code: written from its callers (MDIParent1 opens it and
' disables its buttons for read-only users; frmWeb fills the portal's 284 page from its fields).
Public Class frmChallan284
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblAssesseeNo As New Label With {.Visible = False}
    ''' <summary>
    ''' Corporation Tax starts checked, so a tax head is chosen from the outset; Income Tax shares
    ''' its container and so its radio group.
    ''' </summary>
    Friend WithEvents radCorporationTax As New RadioButton With {.Text = "Corporation Tax (0020)", .AutoSize = True, .Checked = True}
    Friend WithEvents radIncomeTax As New RadioButton With {.Text = "Income Tax (0021)", .AutoSize = True}
    ''' <summary>
    ''' Neither of these starts checked, so no option in this pair is chosen until the user picks
    ''' one.
    ''' </summary>
    Friend WithEvents rad108 As New RadioButton With {.Text = "108", .AutoSize = True}
    Friend WithEvents rad109 As New RadioButton With {.Text = "109", .AutoSize = True}
    Friend WithEvents cboAY As New ComboBox
    Friend WithEvents txtPAN As New TextBox
    Friend WithEvents txtAddress1 As New TextBox
    Friend WithEvents txtAddress2 As New TextBox
    Friend WithEvents txtAddress3 As New TextBox
    Friend WithEvents txtAddress4 As New TextBox
    Friend WithEvents txtAddress5 As New TextBox
    Friend WithEvents txtPin As New TextBox
    Friend WithEvents cboState As New ComboBox
    Friend WithEvents txtEmail As New TextBox
    Friend WithEvents txtMobile As New TextBox
    Friend WithEvents btnNew As New Button With {.Text = "New"}
    Friend WithEvents btnRefresh As New Button With {.Text = "Refresh"}
    Friend WithEvents btnDelete As New Button With {.Text = "Delete"}
    Friend WithEvents btnPreview As New Button With {.Text = "Preview"}
    Friend WithEvents btnPrint As New Button With {.Text = "Print"}
    Friend WithEvents btnPrintCheque As New Button With {.Text = "Print Cheque"}
    Friend WithEvents btnBankMaster As New Button With {.Text = "Bank Master"}
    Friend WithEvents btnEPayment As New Button With {.Text = "e-Payment"}
    Friend WithEvents btnEPaymentWeb As New Button With {.Text = "e-Payment (Web)"}

    Public Sub New()
        ' The layout is built in code: one docked, scrolling flow panel holds every control in the
        ' order they are added below.
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        Dim grpHead As New FlowLayoutPanel With {.AutoSize = True}
        Dim grpBook As New FlowLayoutPanel With {.AutoSize = True}
        ' Each radio pair sits in its own flow panel, which makes it a separate group; if all four
        ' shared one container, checking one pair would clear the other.
        grpHead.Controls.AddRange(New Control() {radCorporationTax, radIncomeTax})
        grpBook.Controls.AddRange(New Control() {rad108, rad109})
        pnl.Controls.AddRange(New Control() {lblAssesseeNo, grpHead, grpBook, cboAY, txtPAN, txtAddress1, txtAddress2, txtAddress3, txtAddress4, txtAddress5, txtPin, cboState, txtEmail, txtMobile,
                              btnNew, btnRefresh, btnDelete, btnPreview, btnPrint, btnPrintCheque, btnBankMaster, btnEPayment, btnEPaymentWeb})
        Controls.Add(pnl)
        ' ClientSize sets the inner area, so the title bar and borders come on top of these
        ' figures.
        ClientSize = New Size(900, 400)
        Text = "Challan 284"
    End Sub

    ' The portal's 284 page is filled by frmWeb (lblChallan "284"), as for challans 282-287.
    Private Sub btnEPaymentWeb_Click(sender As Object, e As EventArgs) Handles btnEPaymentWeb.Click, btnEPayment.Click
        ' Both e-payment buttons land here. An expired demo only gets the message and nothing is
        ' set on frmWeb.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbNewLine & "This feature available only with License Version", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        frmWeb.WebBrowser1.ScriptErrorsSuppressed = True
        ' The challan number is set before Navigate, which starts loading and returns at once;
        ' frmWeb is shown without waiting for the page to finish.
        frmWeb.lblChallan.Text = "284"
        frmWeb.WebBrowser1.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")
        frmWeb.Show()
        frmWeb.BringToFront()
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' Only these nine text boxes are cleared; the year, state and radio choices keep their
        ' values.
        For Each t As TextBox In New TextBox() {txtPAN, txtAddress1, txtAddress2, txtAddress3, txtAddress4, txtAddress5, txtPin, txtEmail, txtMobile}
            t.Text = ""
        Next
    End Sub
End Class
