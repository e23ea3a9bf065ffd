' Checks the Form 15G supplement data entered in the form's grids and lists every rule that fails
' as a message in the validation grid. CheckXMLFileForValidation clears that grid and checks the
' TAN and that both grids have rows. It then walks each Basic Details row and each Income Details
' row, and finally queries the stored records for serial numbers repeated within the financial
' year. Each message goes through WriteErrorFile at a running row index, which must be incremented
' after every write. The outcome is left in blnCheckXMLFileForValidation, and intButton picks the
' closing message.
Imports System.IO
Imports FarPoint.Win
Partial Public Class frmForm15GSupplement
    Inherits System.Windows.Forms.Form

    Private Sub CheckXMLFileForValidation(ByVal intButton As Short)

        ' Any runtime error jumps to L1, shows the error text and resumes at L0. If the error
        ' comes after the reset below, blnCheckXMLFileForValidation stays False.
        On Error GoTo L1
        Dim strText As String
        Dim IntRowNum As Integer
        ' Starts True and is set False only at the end, when the validation grid holds any text.
        Dim blnCheckIsValid As Boolean = True
        ' Wipes the previous run's messages, then sets the row count to 0 and back to 50, which
        ' gives 50 blank rows. WriteErrorFile grows the sheet beyond that when needed.
        sprValidation_Sheet1.ClearRange(0, 0, sprValidation_Sheet1.RowCount - 1, sprValidation_Sheet1.ColumnCount - 1, True)
        sprValidation_Sheet1.RowCount = 0
        sprValidation_Sheet1.RowCount = 50
        ' Index of the next free row in the validation grid. Every message is written at this
        ' index, which is then advanced by one.
        IntRowNum = 0
        ' Reset first so that only the success branches at the end can set it to True.
        blnCheckXMLFileForValidation = False
        Dim intI As Integer

        Dim rowIndex1 As Integer
        Dim strBasicUIN As String = ""
        Dim query As String = ""
        Dim dtBasicDetails As New DataTable
        Dim dtIncomeDetails As New DataTable
        If CheckTAN(txtTAN.Text) = False Then
            strText = "TAN : Please Check the TAN of Assessee"
            WriteErrorFile(IntRowNum, strText)
            IntRowNum = IntRowNum + 1
        End If

        ' The loops below treat rows 0 to NonEmptyRowCount - 1 as the entered rows. When this is
        ' 0, the loop is skipped and only this message is reported.
        If sprBasicDetails_Sheet1.NonEmptyRowCount = 0 Then
            strText = "Basic Details is mandatory.Please Fill atleast one row."
            WriteErrorFile(IntRowNum, strText)
            IntRowNum = IntRowNum + 1
        End If

        If sprIncomeDetails_Sheet1.NonEmptyRowCount = 0 Then
            strText = "Income Details Table cannot be empty."
            WriteErrorFile(IntRowNum, strText)
            IntRowNum = IntRowNum + 1
        End If

        'Basic Details'
        query = "Select UIN from TDS_Form15GSupBasicDetail where AssesseeNo='" & SqlText(lblAssesseeNo.Text) & "' and FY='" & SqlText(lblFY.Text) & "' and Quarter='" & SqlText(cboQuarter.Text) & "' and ReturnType='" & SqlText(cboReturnType.Text) & "'"
        ' These are UINs stored in the database for the same assessee, FY, quarter and return
        ' type, not the grid's cells. Unsaved grid edits are not seen here, which is why
        ' btnValidateData_Click saves pending changes first.
        dtBasicDetails = GetTable(query)

        query = "Select UIN from TDS_Form15GSupIncomeDetail where AssesseeNo='" & SqlText(lblAssesseeNo.Text) & "'  And FY='" & SqlText(lblFY.Text) & "' and Quarter='" & SqlText(cboQuarter.Text) & "' and ReturnType='" & SqlText(cboReturnType.Text) & "' order by SrNo"
        ' Stored income UINs for the same period. Each Basic Details UIN is looked up here at the
        ' end of the row loop to make sure it has at least one income row.
        dtIncomeDetails = GetTable(query)
        For intI = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
            ' Lets the status label repaint and keeps the window responsive while a long grid is
            ' validated. Other UI events can also run during validation.
            Application.DoEvents()

            lblStatus.Text = "Validating Row No. " & (intI + 1).ToString & " Basic Details"
            ' Column 3 holds the UIN. An empty UIN also fails the length check below, so it gets
            ' two messages.
            If sprBasicDetails_Sheet1.Cells(intI, 3).Text = "" Then
                strText = "Please Enter unique Identification Number in Row No " & intI + 1 & " of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            ' Length 26 is the only format rule enforced; the characters themselves are not
            ' checked against the format the message describes.
            If sprBasicDetails_Sheet1.Cells(intI, 3).Text.Length <> 26 Then
                strText = "Please Enter valid UIN.UIN format should be First character is G followed by 9 digits then F.Y. and TAN in Row No " & intI + 1 & " of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            strBasicUIN = sprBasicDetails_Sheet1.Cells(intI, 3).Text
            Dim drUIN1() As DataRow
            ' Single quotes are doubled for the DataTable filter expression. One match is the
            ' row's own stored record, so only more than one match counts as a duplicate. The
            ' message has no row number and repeats for each grid row carrying that UIN.
            drUIN1 = dtBasicDetails.Select("UIN=" & "'" & strBasicUIN.Replace("'", "''") & "'")
            If drUIN1.Length > 1 Then
                strText = "Duplicate entry of unique Identification Number Found in Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 4).Text = "" Then
                strText = "Please provide Name of Assessee in Row No " & intI + 1 & " of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 4).Text.Length > 125 Then
                strText = "Please Enter Name of Assessee upto 125 Character only in Row No " & intI + 1 & " of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            ' PAN is optional, so CheckPan runs only on a non-empty cell, with surrounding spaces
            ' trimmed.
            If sprBasicDetails_Sheet1.Cells(intI, 5).Text <> "" Then   'not mandatory only three lower 4th chr U R not considered invalid.
                If CheckPan(sprBasicDetails_Sheet1.Cells(intI, 5).Text.Trim) = False Then
                    strText = "Please provide correct PAN of Assessee in Row No " & intI + 1 & " of Basic Details"
                    WriteErrorFile(IntRowNum, strText)
                    IntRowNum = IntRowNum + 1
                End If
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 6).Text = "" Then
                strText = "Please provide Status of Assessee in Row No " & intI + 1 & " of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 10).Text = "" Then
                strText = "Please Enter Previous Year in Row No " & intI + 1 & " of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            ' Builds the expected Previous Year text by replacing every "-20" in the FY label with
            ' "-", so a label like "xxxx-20yy" becomes "xxxx-yy".
            Dim str As String = lblFY.Text.Replace("-20", "-")
            ' Column 10 must match that text exactly. An empty cell is skipped here because it was
            ' already reported just above.
            If sprBasicDetails_Sheet1.Cells(intI, 10).Text <> "" And sprBasicDetails_Sheet1.Cells(intI, 10).Text <> str Then
                strText = "Row No " & intI + 1 & " Please select correct Previous year (P.Y.) (for which declaration is being made) of Basic Details(e.g For FY " & lblFY.Text & "select " & str & ")"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 9).Text = "" Then
                strText = "Please provide Residential Status Of Assessee In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 11).Text = "" Then
                strText = "Please give Flat/Door/Block No. Of Assessee In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 11).Text.Length > 50 Then
                strText = "Please give Flat/Door/Block No. Of Assessee upto 50 character only In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            ' Road/Street (column 12) and Premises (column 13) are optional, so only their length
            ' is limited.
            If sprBasicDetails_Sheet1.Cells(intI, 12).Text <> "" And sprBasicDetails_Sheet1.Cells(intI, 12).Text.Length > 50 Then   ' was or condtions changed to and on 25Jan2021
                strText = "Please give Road/Street Of Assessee upto 50 character only In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 13).Text <> "" And sprBasicDetails_Sheet1.Cells(intI, 13).Text.Length > 50 Then
                strText = "Please give Premises Name Of Assessee upto 50 character only In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 14).Text = "" Then
                strText = "Please give Area/Locality Of Assessee In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 14).Text.Length > 50 Then
                strText = "Please give Area/Locality Of Assessee upto 50 character only In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 15).Text = "" Then
                strText = "Please give City/Town/District Of Assessee In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 15).Text.Length > 50 Then
                strText = "Please give City/Town/District Of Assessee  upto 50 character only In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            ' State comes from column 18. The pincode check below reads column 16 and needs
            ' exactly 6 characters; an empty pincode has length 0 and fails too, and digits are
            ' not checked.
            If sprBasicDetails_Sheet1.Cells(intI, 18).Text = "" Then
                strText = "Please give proper State In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If Len(sprBasicDetails_Sheet1.Cells(intI, 16).Text) <> 6 Then
                strText = "Please give proper Pincode Of Assessee In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 20).Text = "" Then
                strText = "Please provide Email Address Of Assessee In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            ' STD code (column 21) and telephone (column 22) must be given together or left out
            ' together. These two checks report whichever one is missing.
            If sprBasicDetails_Sheet1.Cells(intI, 21).Text = "" And sprBasicDetails_Sheet1.Cells(intI, 22).Text <> "" Then
                strText = " Please give proper STD Code  If Telephone Number Of Assessee Is given In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 21).Text <> "" And sprBasicDetails_Sheet1.Cells(intI, 22).Text = "" Then
                strText = " Please give proper Phone No  If STD code Of Assessee Is given In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 23).Text = "" Then
                strText = "Please provide Mobile Number Of Assessee In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            ' Any length other than 10 fails, so an empty mobile number is reported twice: here
            ' and just above.
            If Len(sprBasicDetails_Sheet1.Cells(intI, 23).Text) <> 10 Then
                strText = "Please provide Valid 10 Digit Mobile Number Of Assessee In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 24).Text = "" Then
                strText = "Please give Yes/No whether Assessed To tax under Income Tax act In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 26).Text = "" Then
                strText = "Please Enter Estimated Income For which declaration Is made In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 27).Text = "" Then
                strText = "Please Enter Estimated Total Income Of the PY In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 28).Text = "" Then
                strText = "Please Enter valid Total No. Of Form No. 15g filed In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 29).Text = "" Then
                strText = "Please Enter valid aggregate Amount Of Income For which form No. 15 Filed In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            ' The cell counts as having no date when it is empty or reads exactly "__/__/". The
            ' paid/credited date in column 32 below follows the same rule.
            If sprBasicDetails_Sheet1.Cells(intI, 30).Text = "__/__/" Or sprBasicDetails_Sheet1.Cells(intI, 30).Text = "" Then

                strText = "Please Enter the Date On which Declaration Is received In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            If sprBasicDetails_Sheet1.Cells(intI, 31).Text = "" Then
                strText = "Please Enter the Amount Of Income Paid In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If
            If sprBasicDetails_Sheet1.Cells(intI, 32).Text = "__/__/" Or sprBasicDetails_Sheet1.Cells(intI, 32).Text = "" Then
                strText = "Please Enter the Date On which income has been Paid/Credited In Row No " & intI + 1 & " Of Basic Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If

            'Checking Income Details For UIN given in Basic Details 
            Dim drUIN() As DataRow
            ' Uses the same quote-doubled filter as the duplicate check. A UIN with no stored
            ' income row, including an empty UIN, is reported.
            drUIN = dtIncomeDetails.Select("UIN=" & "'" & strBasicUIN.Replace("'", "''") & "'")
            If drUIN.Length = 0 Then
                strText = "Income Details for UIN : " & strBasicUIN & " Not given in Income Details Sheet "
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If
        Next
        'Income Details'
        For rowIndex1 = 0 To sprIncomeDetails_Sheet1.NonEmptyRowCount - 1
            ' Income rows are only checked for required fields. Their UIN in column 1 is not
            ' matched back against the Basic Details rows here.
            Application.DoEvents()
            lblStatus.Text = "Validating Row No. " & (rowIndex1 + 1).ToString & " Income Details"
            If sprIncomeDetails_Sheet1.Cells(rowIndex1, 1).Text = "" Then
                strText = "Please Select UIN  from dropdown in Row No " & rowIndex1 + 1 & " of Income Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If
            If sprIncomeDetails_Sheet1.Cells(rowIndex1, 3).Text = "" Then
                strText = "Please Enter Identification No. of relevant investment/account,etc in Row No " & rowIndex1 + 1 & " of Income Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If
            If sprIncomeDetails_Sheet1.Cells(rowIndex1, 4).Text = "" Then
                strText = "Please Select Section from Dropdown in Row No " & rowIndex1 + 1 & " of Income Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If
            If sprIncomeDetails_Sheet1.Cells(rowIndex1, 5).Text = "" Then
                strText = "Please Enter Nature of Income in Row No " & rowIndex1 + 1 & " of Income Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If
            If sprIncomeDetails_Sheet1.Cells(rowIndex1, 6).Text = "" Then
                strText = "Please Enter Amount of Income in Row No " & rowIndex1 + 1 & " of Income Details"
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            End If
        Next

        Dim dsSNO As New DataSet
        Dim dtSNO As New DataTable
        Dim strAllSNO As String = ""
        ' This string is not run by itself; it is inlined as an IN subquery that limits the check
        ' to serial numbers present in the current quarter.
        strAllSNO = "Select Distinct SNO From TDS_Form15GSupBasicDetail  Where FY='" & SqlText(lblFY.Text) & "'  And AssesseeNo = '" & SqlText(lblAssesseeNo.Text) & "' And Quarter='" & SqlText(cboQuarter.Text) & "' And ReturnType ='" & SqlText(cboReturnType.Text) & "'"

        ' The outer query has no Quarter filter, so counts span the whole FY for this assessee and
        ' return type. For example, SNO 5 stored in two quarters counts 2 and is reported; so is
        ' an SNO stored twice within this quarter.
        query = "Select SNO,Count(SNO)  From TDS_Form15GSupBasicDetail Where FY ='" & SqlText(lblFY.Text) & "' And AssesseeNo = '" & SqlText(lblAssesseeNo.Text) & "' And ReturnType ='" & SqlText(cboReturnType.Text) & "' And SNO IN(" & strAllSNO & ") Group by SNO Having Count(SNO) > 1"
        dtSNO = GetTable(query)
        If dtSNO.Rows.Count > 0 Then
            For i99 As Integer = 0 To dtSNO.Rows.Count - 1
                Dim dr As DataRow = dtSNO.Rows(i99)
                strText = "SNO " & dr("SNO").ToString & " is already utilized in other quarter of this F.Y. S.No. Must be unique within FY i.e. if in Q1 you have given S.No. 1 to 25 then in Q2 it must not contains S.No. 1 to 25 i.e. it must be other than 1 to 25 like 26, 27...etc."
                WriteErrorFile(IntRowNum, strText)
                IntRowNum = IntRowNum + 1
            Next
        End If

        ' Validity is judged by whether any message text reached the validation grid, not by the
        ' IntRowNum counter.
        If sprValidation_Sheet1.NonEmptyRowCount > 0 Then
            blnCheckIsValid = False
        End If
        ' intButton 0 with no errors shows success. intButton 1 shows a message naming filePath,
        ' with or without errors. The flag becomes True only on the two error-free branches. Every
        ' other combination, including 0 with errors, just switches to the third tab so the
        ' messages are visible.
        If blnCheckIsValid = True And intButton = 0 Then
            MsgBox("Data Validation Successfully.", MsgBoxStyle.OkOnly)
            blnCheckXMLFileForValidation = True
        ElseIf blnCheckIsValid = False And intButton = 1 Then
            MsgBox("XML file Generated in " & filePath & " but Error found During Validation.", MsgBoxStyle.Critical)
            tab15G.SelectTab(2)
        ElseIf blnCheckIsValid = True And intButton = 1 Then
            MsgBox("XML Generated Successfully.", MsgBoxStyle.OkOnly)
            blnCheckXMLFileForValidation = True
        Else
            tab15G.SelectTab(2)
        End If
        lblStatus.Text = "Validating Completed"
' Normal exit, and also the point the error handler resumes at.
L0:     Exit Sub
L1:     MsgBox("Error at FrmForm15GSupplement : CheckXMLFileForValidation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Escapes text with MySqlHelper.EscapeString so it can be placed inside the single-quoted
    ''' literals of the queries above. Nothing is treated as an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function
    ''' <summary>
    ''' Puts the message in column 0 at the given row. Once the sheet has 50 or more rows, every
    ''' call adds one row, so after k calls the count is 50 + k and row k - 1 always exists. For
    ''' example, the first call grows the sheet from 50 to 51 rows before writing row 0.
    ''' </summary>
    Private Sub WriteErrorFile(ByVal IntRowNum As Integer, ByVal strText As String)
        If sprValidation_Sheet1.RowCount >= 50 Then
            sprValidation_Sheet1.RowCount += 1
        End If
        sprValidation_Sheet1.Cells(IntRowNum, 0).Text = strText
    End Sub
    Private Sub btnValidateData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidateData.Click
        On Error GoTo L1    'Changed from btnValidate to btnValidateData on 12Jul2012 becoz Error no. btnValidate existed
        ' Pending grid changes are saved first, because the validation queries read the stored
        ' tables.
        If blnFormChange = True Then
            Call btnSave_Click(sender, e)
        End If
        ' The flag is True only while validation runs. CheckXMLFileForValidation handles its own
        ' errors and returns normally, so the reset below still runs after such an error.
        blnValidateButtonClick = True   'Added on 06Dec2011
        ' Argument 0 selects the messages for a plain validation run: success is shown only when
        ' there are no errors, and otherwise the validation tab is opened.
        CheckXMLFileForValidation(0)
        blnValidateButtonClick = False   'Added on 06Dec2011
L0:     Exit Sub
L1:     MsgBox("Error at FrmForm15GSupplement : btnValidateData_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    Private Sub btnImportXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportXML.Click    'Imports from XML
        On Error GoTo L1
        Dim objfdlg As New OpenFileDialog
        objfdlg.DefaultExt = ".xml"
        objfdlg.Filter = "XML File (*.xml)|*.xml"
        ' Cancelling the dialog leaves without importing. Otherwise the chosen path is handed to
        ' ImportFromXML.
        If objfdlg.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        End If
        ImportFromXML(objfdlg.FileName)
L0:     Exit Sub
L1:     MsgBox("Error at FrmForm15GSupplement : btnImportXML_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
End Class
