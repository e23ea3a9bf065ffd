' The client list and the menus open this return under its older names (frmForm24Q/26Q/27Q/27EQ...):
' they set blnDirectLoad while they pick the quarter and return type, then call LoadFormData, and
' for a read-only user they lock the older form's grids and buttons. Joined here to this form's
' own load flag, quarter loader and grids.
Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    Public Property blnDirectLoad As Boolean
        Get
            Return blnFormLoad
        End Get
        Set(value As Boolean)
            blnFormLoad = value
        End Set
    End Property

    Public Sub LoadFormData()
        cboQuarter_SelectedIndexChanged(cboQuarter, EventArgs.Empty)
    End Sub

    Public ReadOnly Property sprTDS As FarPoint.Win.Spread.FpSpread
        Get
            Return sprTransDetails
        End Get
    End Property

    Public ReadOnly Property sprTDS_Sheet1 As FarPoint.Win.Spread.SheetView
        Get
            Return sprTransDetails_Sheet1
        End Get
    End Property

    Public ReadOnly Property sprSalary As FarPoint.Win.Spread.FpSpread
        Get
            Return sprEntry
        End Get
    End Property

    Public ReadOnly Property sprSalary_Sheet1 As FarPoint.Win.Spread.SheetView
        Get
            Return sprEntry_Sheet1
        End Get
    End Property

    Public ReadOnly Property cboPANList As System.Windows.Forms.ComboBox
        Get
            Return cboBranch
        End Get
    End Property

    ' Buttons of the older form that this one has no counterpart for: the read-only lock-down
    ' sets them, nothing shows them.
    Friend btnAutoCalculateTax As New System.Windows.Forms.Button
    Friend btnCalculateInterest As New System.Windows.Forms.Button
    Friend btnCalculateInterest2 As New System.Windows.Forms.Button
    Friend btnCopyAddress As New System.Windows.Forms.Button
    Friend btnDeducteeMaster As New System.Windows.Forms.Button
    Friend btnDownloadChallanIE As New System.Windows.Forms.Button
    Friend btnDownloadConsolidateFile As New System.Windows.Forms.Button
    Friend btnDummyEntry As New System.Windows.Forms.Button
    Friend btnETDS As New System.Windows.Forms.Button
    Friend btnExportChallanExcel As New System.Windows.Forms.Button
    Friend btnExportInterest As New System.Windows.Forms.Button
    Friend btnExportSal As New System.Windows.Forms.Button
    Friend btnExportTDSExcel As New System.Windows.Forms.Button
    Friend btnFillFromChallan As New System.Windows.Forms.Button
    Friend btnFillFromMaster As New System.Windows.Forms.Button
    Friend btnForm27A As New System.Windows.Forms.Button
    Friend btnImportChallanExcel As New System.Windows.Forms.Button
    Friend btnImportSal As New System.Windows.Forms.Button
    Friend btnImportTDSExcel As New System.Windows.Forms.Button
    Friend btnPreview As New System.Windows.Forms.Button
    Friend btnPreviewPrintChallan As New System.Windows.Forms.Button
    Friend btnPreviewPrintInterest As New System.Windows.Forms.Button
    Friend btnPreviewSalary As New System.Windows.Forms.Button
    Friend btnPreviewTDS As New System.Windows.Forms.Button
    Friend btnPrint As New System.Windows.Forms.Button
    Friend btnRemoveSalSplChar As New System.Windows.Forms.Button
    Friend btnTDSRemoveSplChar As New System.Windows.Forms.Button
    Friend btnValidateData As New System.Windows.Forms.Button
    Friend btnVerifyPAN As New System.Windows.Forms.Button
End Class
