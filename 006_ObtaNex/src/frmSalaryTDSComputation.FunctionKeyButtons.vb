' Handles the function-key buttons of the salary TDS computation form. Each click either shows a
' panel, moves focus to a grid cell or combo box, or calls a save, load or clear routine of the
' form. Most handlers use On Error GoTo, so a runtime error becomes an informational message box
' and the sub exits. F4 writes the challan grid to TDS_ComputationChallan and then redisplays the
' transaction selected in sprTransDetails. F5 saves the transaction, but asks first when a challan
' figure already exists on a non-revised return. F8 reuses the download-challan button handler.
Option Strict Off
Option Explicit On
Imports RestSharp
Imports System.Security.Cryptography.X509Certificates
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium.Chrome
Imports Microsoft.Win32
Imports OpenQA.Selenium.PhantomJS
Imports OpenQA.Selenium.IE
Imports OpenQA.Selenium.Firefox
Imports FarPoint.Win.Spread
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports FarPoint.Win.Spread.CellType
Imports System.Threading
Imports System.Net.Mail
Imports Newtonsoft.Json
Imports System.ComponentModel
Imports System.IO.Compression
Imports TaxProUpdate
Imports System.Threading.Thread
Imports Newtonsoft.Json.Linq
Imports Syncfusion.Pdf.Parsing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win
Imports FarPoint.CalcEngine
Imports System.Data.SqlClient
Imports Syncfusion.DocIO
Imports Syncfusion.DocToPDFConverter
Imports System.Security.Cryptography

Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Brings the deductor info group to the front and gives it a fixed position and size. It sits
    ''' 3 pixels from the left and 25 from the top, measuring 1010 by 624, before it is made
    ''' visible.
    ''' </summary>
    Private Sub btnF1_Click(sender As Object, e As EventArgs) Handles btnF1.Click
        On Error GoTo Err_Renamed
        grpDeductorInfo.BringToFront()
        grpDeductorInfo.Left = 3
        grpDeductorInfo.Top = 25
        grpDeductorInfo.Width = 1010
        grpDeductorInfo.Height = 624
        grpDeductorInfo.Visible = True
Exit_Err_Renamed:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : btnF1_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub

    ''' <summary>
    ''' Puts focus on the entry grid and activates row 0, column 1. Unlike most handlers here, it
    ''' has no On Error trap.
    ''' </summary>
    Private Sub btnF2_Click(sender As Object, e As EventArgs) Handles btnF2.Click
        sprEntry.Focus()
        sprEntry_Sheet1.SetActiveCell(0, 1)
    End Sub

    Private Sub btnF3_Click(sender As Object, e As EventArgs) Handles btnF3.Click
        cboQuarter.Focus()
    End Sub
    Private Sub btnF4_Click(sender As Object, e As EventArgs) Handles btnF4.Click
        On Error GoTo Err_Renamed
        SaveChallanDetails()
        ' Runs only after the challans are saved. The transaction ID comes from column 0 of the
        ' active row of the transactions grid. Val turns an empty or non-numeric cell into 0, so
        ' ShowTransaction then receives 0.
        ShowTransaction(CLng(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value)))
Exit_Err_Renamed:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : btnF4_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub
    Private Sub btnF5_Click(sender As Object, e As EventArgs) Handles btnF5.Click
        On Error GoTo Err_Renamed
        ' Cell (2,7) of the entry sheet decides whether to confirm. For example, "1500" with
        ' return type "Regular" prompts the user, while "0", a blank or a "Revised" return saves
        ' at once.
        If Val(sprEntry_Sheet1.Cells(2, 7).Text) = 0 Or cboReturnType.Text = "Revised" Then
            SaveTransaction()
        Else
            If MsgBox("Msgbox Challan is already Prepared for this transaction. Do you want to Save this Transaction?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                SaveTransaction()
            End If
        End If
Exit_Err_Renamed:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : btnF5_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub
    Private Sub btnF6_Click(sender As Object, e As EventArgs) Handles btnF6.Click
        On Error GoTo Err_Renamed
        LoadAllTransaction(False)
Exit_Err_Renamed:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : btnF6_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub
    ''' <summary>
    ''' Writes every non-empty row of the challan grid into TDS_ComputationChallan. A row with a
    ''' nonzero ID in column 1 updates the matching fetched record. A row with ID 0 becomes a new
    ''' record for the assessee, FY, quarter and return type shown on the form. The table is then
    ''' written back with the same select query, and the grid is reloaded.
    ''' </summary>
    Private Sub SaveChallanDetails()
        On Error GoTo Err_Renamed
        Dim objDataSet As DataSet = New DataSet
        Dim objDataTable As DataTable = New DataTable
        Dim objDataRow As DataRow
        Dim I As Integer
        Dim lngChallanID As Long
        Dim strAllChallanID, strSelectQuery As String

        ' Builds a comma-separated list of the existing challan IDs from column 1. For example,
        ' rows holding 12, 0 and 15 give "12,15". Each ID passes through CLng(Val()), so only
        ' whole numbers go into the SQL IN list.
        strAllChallanID = ""
        For I = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If Val(sprChallan_Sheet1.Cells(I, 1).Value) > 0 Then
                If strAllChallanID = "" Then
                    strAllChallanID = CStr(CLng(Val(sprChallan_Sheet1.Cells(I, 1).Value)))
                Else
                    If sprChallan_Sheet1.Cells(I, 1).Text <> "" Then
                        strAllChallanID = strAllChallanID & "," & CStr(CLng(Val(sprChallan_Sheet1.Cells(I, 1).Value)))
                    End If
                End If
            End If
        Next
        Call DataGateway.CheckDatabaseConnection()
        Call CheckTDSComputationChallanTable()

        ' When no row has an ID, the query fetches all challans of the assessee instead. This
        ' still yields a table with the challan columns that new rows can be added to.
        If strAllChallanID <> "" Then
            strSelectQuery = "Select * From TDS_ComputationChallan " & _
                            " Where ChallanID IN(" & strAllChallanID & ")"
        Else
            strSelectQuery = "Select * From TDS_ComputationChallan " & _
                            " Where AssesseeNo =" & CStr(CLng(Val(lblAssesseeNo.Text)))
        End If
        objDataTable = Connect.GetTable(strSelectQuery)
        For I = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            lngChallanID = CLng(Val(sprChallan_Sheet1.Cells(I, 1).Value))
            ' A zero ID marks a grid row not yet stored. Such a row gets a fresh DataRow filled
            ' with the form-level keys and form type 24Q.
            If lngChallanID = 0 Then
                objDataRow = objDataTable.NewRow()
                objDataRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                objDataRow("FY") = lblFY.Text
                objDataRow("Quarter") = cboQuarter.Text
                objDataRow("FormType") = "24Q"
                objDataRow("ReturnType") = cboReturnType.Text
            Else
                ' Takes the first fetched record with this ID. If the query did not return it, the
                ' index error jumps to the handler, and nothing is written back.
                objDataRow = objDataTable.Select("ChallanID=" & CStr(lngChallanID))(0)
            End If

            objDataRow("ChallanMatchStatus") = sprChallan_Sheet1.Cells(I, 0).Text
            objDataRow("UpdationMode") = sprChallan_Sheet1.Cells(I, 2).Text
            objDataRow("TDSSection") = sprChallan_Sheet1.Cells(I, 3).Text
            objDataRow("TDS") = Val(sprChallan_Sheet1.Cells(I, 4).Value)
            objDataRow("Surcharge") = Val(sprChallan_Sheet1.Cells(I, 5).Value)
            objDataRow("EduCess") = Val(sprChallan_Sheet1.Cells(I, 6).Value)
            objDataRow("Interest") = Val(sprChallan_Sheet1.Cells(I, 7).Value)
            objDataRow("Fees") = Val(sprChallan_Sheet1.Cells(I, 8).Value)
            objDataRow("Other") = Val(sprChallan_Sheet1.Cells(I, 9).Value)
            objDataRow("TotalTaxDeposited") = Val(sprChallan_Sheet1.Cells(I, 10).Value)
            objDataRow("ModeOfDeposite") = sprChallan_Sheet1.Cells(I, 11).Text
            objDataRow("BSRCode") = sprChallan_Sheet1.Cells(I, 12).Text
            objDataRow("ChallanNo") = sprChallan_Sheet1.Cells(I, 13).Text
            objDataRow("DateOfDeposit") = sprChallan_Sheet1.Cells(I, 14).Text
            objDataRow("MinorHead") = sprChallan_Sheet1.Cells(I, 15).Text
            objDataRow("Interest2") = Val(sprChallan_Sheet1.Cells(I, 16).Value)
            objDataRow("Other2") = Val(sprChallan_Sheet1.Cells(I, 17).Value)
            objDataRow("MajorHead") = sprChallan_Sheet1.Cells(I, 18).Text
            ' Column 19 is only cleared in the grid; it is never copied into the record.
            sprChallan_Sheet1.Cells(I, 19).Text = ""
            objDataRow("PendingBalance") = Val(sprChallan_Sheet1.Cells(I, 20).Value)
            ' The Last* fields are written only for revised returns. For other return types, an
            ' existing record keeps whatever values it already holds.
            If cboReturnType.Text = "Revised" Then
                objDataRow("LastTotalTaxDeposited") = Val(sprChallan_Sheet1.Cells(I, 21).Value)
                objDataRow("LastBSRCode") = sprChallan_Sheet1.Cells(I, 22).Text
                objDataRow("LastChallanNo") = sprChallan_Sheet1.Cells(I, 23).Text
                objDataRow("LastDateOfDeposit") = sprChallan_Sheet1.Cells(I, 24).Text
            End If
            objDataRow("ChallanDate") = sprChallan_Sheet1.Cells(I, 25).Text
            objDataRow("ChequeNo") = sprChallan_Sheet1.Cells(I, 26).Text
            objDataRow("ChequeDate") = sprChallan_Sheet1.Cells(I, 27).Text
            objDataRow("DrawanOnBank") = sprChallan_Sheet1.Cells(I, 28).Text
            objDataRow("ReceivingBank") = sprChallan_Sheet1.Cells(I, 29).Text
            ' Only new rows are added here. Existing rows already belong to the table and were
            ' edited in place above.
            If lngChallanID = 0 Then
                objDataTable.Rows.Add(objDataRow)
            End If
        Next
        ' Passes the same select query that filled the table, together with the edited table, for
        ' the write-back.
        Call Connect.UpdateDataSet(strSelectQuery, objDataTable)

        ' Reloads the challan grid after the write-back.
        Call LoadChallanDetails()
Exit_Err_Renamed:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : SaveChallanDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub

    Private Sub btnF7_Click(sender As Object, e As EventArgs) Handles btnF7.Click
        On Error GoTo Err_Renamed
        ClearTransaction()
Exit_Err_Renamed:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : btnF7_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub

    Private Sub btnF8_Click(sender As Object, e As EventArgs) Handles btnF8.Click
        On Error GoTo Err_Renamed
        ' F8 calls the download-challan click handler directly, passing on its own sender and
        ' event arguments.
        btnDownloadChallan_Click(sender, e)
Exit_Err_Renamed:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : btnF8_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub
End Class
