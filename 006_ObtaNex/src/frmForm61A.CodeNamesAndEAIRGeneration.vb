' Turns stored codes into display names for the form and drives creation of the electronic return
' text file. The state, status and district lookups each map a code to a name and return an empty
' string for anything unmatched; the district lookup reads the form's dtCode table. The generate
' button handler first saves pending edits, then recalculates totals, counts corrected records for
' revised returns, clears the nil-return flag and calls GenerateAIRTxtFile. OpenSaveDialog asks
' for an output path and, on success, leaves file number 2 open for output.
Imports System.Data.Odbc
Imports System.IO.File
Imports Newtonsoft.Json
Imports RestSharp
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium.Chrome
Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Codes below 10 match in both one- and two-digit form, so "5" and "05" both give BIHAR. Codes
    ''' from 10 up match only their two-digit text, and anything unlisted, including an empty
    ''' string, yields "".
    ''' </summary>
    Public Function CodeToStateName(ByVal strState As String)
        On Error GoTo L85

        Select Case strState
            Case "01", "1"
                CodeToStateName = "ANDAMAN & NICOBAR"
            Case "02", "2"
                CodeToStateName = "ANDHRA PRADESH"
            Case "03", "3"
                CodeToStateName = "ARUNACHAL PRADESH"
            Case "04", "4"
                CodeToStateName = "ASSAM"
            Case "05", "5"
                CodeToStateName = "BIHAR"
            Case "06", "6"
                CodeToStateName = "CHANDIGARH"
            Case "07", "7"
                CodeToStateName = "DADRA AND NAGER HAVELI"
            Case "08", "8"
                CodeToStateName = "DAMAN & DIU"
            Case "09", "9"
                CodeToStateName = "DELHI"
            Case "10"
                CodeToStateName = "GOA"
            Case "11"
                CodeToStateName = "GUJARAT"
            Case "12"
                CodeToStateName = "HARYANA"
            Case "13"
                CodeToStateName = "HIMACHAL PRADESH"
            Case "14"
                CodeToStateName = "JAMMU & KASHMIR"
            Case "15"
                CodeToStateName = "KARNATAKA"
            Case "16"
                CodeToStateName = "KERALA"
            Case "17"
                CodeToStateName = "LAKHSWADEEP"
            Case "18"
                CodeToStateName = "MADHYA PRADESH"
            Case "19"
                CodeToStateName = "MAHARASHTRA"
            Case "20"
                CodeToStateName = "MANIPUR"
            Case "21"
                CodeToStateName = "MEGHALAYA"
            Case "22"
                CodeToStateName = "MIZORAM"
            Case "23"
                CodeToStateName = "NAGALAND"
            Case "24"
                CodeToStateName = "ORISSA"
            Case "25"
                CodeToStateName = "PONDICHERRY"
            Case "26"
                CodeToStateName = "PUNJAB"
            Case "27"
                CodeToStateName = "RAJASTHAN"
            Case "28"
                CodeToStateName = "SIKKIM"
            Case "29"
                CodeToStateName = "TAMIL NADU"
            Case "30"
                CodeToStateName = "TRIPURA"
            Case "31"
                CodeToStateName = "UTTAR PRADESH"
            Case "32"
                CodeToStateName = "WEST BENGAL"
            Case "33"
                CodeToStateName = "CHHATTISGARH"
            Case "34"
                CodeToStateName = "UTTARANCHAL"
            Case "35"
                CodeToStateName = "JHARKHAND"
            Case "36"
                CodeToStateName = "TELANGANA"
            Case "99"
                CodeToStateName = "OVERSEAS"
            Case Else
                CodeToStateName = ""
        End Select
L84:
        Exit Function

L85:
        MsgBox("Error at frmForm61A : CodeToStateName " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L84
    End Function

    ''' <summary>
    ''' Only the seven listed letters are recognised; any other value returns an empty string.
    ''' </summary>
    Public Function Status(ByVal strStatus As String)
        Select Case strStatus
            Case "I"
                Status = "Individual"
            Case "C"
                Status = "Company"
            Case "F"
                Status = "Firm"
            Case "H"
                Status = "Hindu Undivided Family"
            Case "G"
                Status = "Government Office"
            Case "B"
                Status = "Banks"
            Case "O"
                Status = "Others"
            Case Else
                Status = ""
        End Select
        Exit Function
    End Function
    Public Function CodeToDistrictName(ByVal strDistrict As String)
        On Error GoTo L1

        ' The code is placed inside single quotes in a DataTable filter, so only exact
        ' DistrictCode matches count. When several rows match, the first row's DistrictName is
        ' used. The same filter runs twice, once to test and once to read.
        If dtCode.Select("DistrictCode='" & strDistrict & "'").Length > 0 Then
            CodeToDistrictName = dtCode.Select("DistrictCode='" & strDistrict & "'")(0)("DistrictName").ToString
        Else
            CodeToDistrictName = ""
        End If
L0:
        Exit Function
L1:
        ' After the message the function returns without a value having been set.
        MsgBox("Error at frmForm61A - CodeToDistrictName :" & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Function

    Private Sub btnGenerateEAIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateEAIR.Click
        On Error GoTo L1
        ' The handler resumes at L999 on both the normal and the error path, so the cursor is
        ' always restored.
        Me.Cursor = Cursors.WaitCursor

        'Check whether 61A info has been changed
        If blnForm61AChanged = True Then
            SaveForm61AInfo()
        End If

        'Check whether the transactions added manually. 
        If blnForm61ATransactionChange = True Then
            SaveTransDetailsNew()
        End If

        CalculateTotal()

        If cboReturnType.Text = "Revised" Then
            ' Revised returns count corrected records over the non-empty grid rows. Rows whose
            ' first column is zero or non-numeric are skipped. An "Update" row counts twice, and
            ' any other non-blank action counts once. For example, rows marked Update, Add and
            ' blank give 2 + 1 + 0 = 3.
            intTotalCorrectedRecord = 0
            For i As Long = 0 To sprTranDetail_Sheet1.NonEmptyRowCount - 1
                If Val(sprTranDetail_Sheet1.Cells(i, 0).Value) <> 0 Then
                    If sprTranDetail_Sheet1.Cells(i, 1).Text = "Update" Then
                        intTotalCorrectedRecord = intTotalCorrectedRecord + 2
                    Else
                        If sprTranDetail_Sheet1.Cells(i, 1).Text.Trim <> "" Then
                            intTotalCorrectedRecord = intTotalCorrectedRecord + 1
                        End If
                    End If
                End If
            Next
        End If

        bln61ANilReturn = False

        If TaxPro_TDS.blnAlwaysLoadChallanWiseData = True Then
            Call GenerateAIRTxtFile()
        Else
            Call GenerateAIRTxtFile()
        End If
L999:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmForm61A : btnGenerateEAIR_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L999
    End Sub

    Private Function OpenSaveDialog(ByVal strName As String, ByVal strFormNo As String) As Boolean
        On Error GoTo L1
        Dim sName As String = ""
        ' The default name is built from the upper-cased first letter of each space-separated
        ' word, cut to five letters, with the form number appended. For example, "abc traders pvt
        ' ltd" with "61A" gives "ATPL61A". Repeated spaces produce empty words that add nothing.
        For Each s As Object In Split(strName, " ")
            sName = sName & UCase(Microsoft.VisualBasic.Left(s, 1))
        Next
        Dim SaveFile As New System.Windows.Forms.SaveFileDialog()
        SaveFile.Filter = "Text Files (*.txt)|*.txt"
        SaveFile.FilterIndex = 1
        SaveFile.FileName = Microsoft.VisualBasic.Left(sName, 5) & strFormNo
        ' If the user cancels or leaves the name empty, the function returns False and no file is
        ' opened.
        If SaveFile.ShowDialog() <> DialogResult.OK Then Exit Function
        If SaveFile.FileName = "" Then Exit Function
        ' File number 2 is fixed. Output mode creates the file or truncates an existing one, and
        ' the file stays open after return.
        FileOpen(2, SaveFile.FileName, OpenMode.Output)
        OpenSaveDialog = True
L999:
        Exit Function
L1:
        ' Any error, such as a failure to open the file, makes the function return False.
        OpenSaveDialog = False
        If SaveFile.FileName = "" Then Resume L999
        Resume L999

    End Function

End Class
