' Fills the Form 61A entry controls from the stored AIR_Form_No_61A row that matches the assessee
' number, financial year and return type shown on the form. The single routine first calls
' CheckAIR_Form_No_61ATable, builds one SELECT string, then reads through either a SQL Server or a
' MySQL reader, chosen by the shared GalreRen_TDS.blnIsMySql flag. Both branches copy the same
' columns into the same controls with the same rules. Database nulls become empty text, and
' several combo boxes and date boxes are changed only when the stored value is non-blank or a
' valid date. Any runtime error shows a message box and leaves the routine.
Imports System.Runtime.InteropServices
Imports RestSharp
Imports RestSharp.Authenticators
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports Newtonsoft.Json
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports MySql.Data.MySqlClient

Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads at most the first matching row, so a duplicate key row is ignored. When nothing
    ''' matches, every control keeps the value it had before the call.
    ''' </summary>
    Private Sub LoadForm61AInfo()
        ' Any exception jumps to err_Renamed. Controls assigned before the failing line stay
        ' filled, so the form can be left partly loaded.
        On Error GoTo err_Renamed
        Dim rs As SqlDataReader
        Dim rsmysql As MySqlDataReader
        Dim sSQL As String

        ' Called before the query is built and run, so whatever it does to the table is done
        ' before the read.
        CheckAIR_Form_No_61ATable()
        ' AssesseeNo is inserted without quotes and must be numeric text. Each hyphen in the FY
        ' label becomes an underscore, so a label "x-y" is matched against 'x_y'. ReturnType is
        ' compared to the combo text as shown.
        sSQL = "SELECT * FROM AIR_Form_No_61A WHERE AssesseeNo =" & lblAssesseeNo.Text & " AND FY = '" & lblFY.Text.Replace("-", "_") & "' AND ReturnType='" & cboReturnType.Text & "';"

        ' The two branches below are line-for-line copies for the two reader types. A column or
        ' control change must be made in both.
        If GalreRen_TDS.blnIsMySql = False Then
            rs = Connect.GetReader((sSQL))

            ' Only one Read call is made, so only the first row returned is used.
            If rs.Read Then

                ' IIf evaluates both of its arguments, but reading a null column just returns
                ' DBNull, and the condition then picks "". This null-to-empty pattern repeats for
                ' every plain text field.
                txtName.Text = IIf(IsDBNull(rs("Name")), "", rs("Name"))
                txtFlat.Text = IIf(IsDBNull(rs("FlatNo")), "", rs("FlatNo"))
                txtFloor.Text = IIf(IsDBNull(rs("FloorNo")), "", rs("FloorNo"))
                txtBuilding.Text = IIf(IsDBNull(rs("BuildingName")), "", rs("BuildingName"))
                txtSector.Text = IIf(IsDBNull(rs("BlockSector")), "", rs("BlockSector"))
                txtRoad.Text = IIf(IsDBNull(rs("Road")), "", rs("Road"))
                txtColony.Text = IIf(IsDBNull(rs("Colony")), "", rs("Colony"))
                txtCity.Text = IIf(IsDBNull(rs("City")), "", rs("City"))

                ' The state combo is set only for a non-blank value, so a blank column keeps the
                ' current selection. An exact "UTTARAKHAND" is shown as "UTTARANCHAL", and any
                ' other value is copied unchanged.
                If IIf(IsDBNull(rs("state")), "", rs("state")).ToString.Trim <> "" Then
                    If IIf(IsDBNull(rs("state")), "", rs("state")) = "UTTARAKHAND" Then
                        cboState.Text = "UTTARANCHAL"
                    Else
                        cboState.Text = IIf(IsDBNull(rs("state")), "", rs("state"))
                    End If
                End If

                ' District, Status, CITCode and medium follow the same rule. The value is trimmed,
                ' and a blank value leaves the combo as it was.
                If IIf(IsDBNull(rs("District")), "", rs("District")).ToString.Trim <> "" Then
                    cboDistrict.Text = IIf(IsDBNull(rs("District")), "", rs("District")).ToString.Trim
                End If

                txtPin.Text = IIf(IsDBNull(rs("PIN")), "", rs("PIN"))

                If IIf(IsDBNull(rs("Status")), "", rs("Status")).ToString.Trim <> "" Then
                    cboStatus.Text = IIf(IsDBNull(rs("Status")), "", rs("Status")).ToString.Trim
                End If

                txtOriginalRRRNumber.Text = IIf(IsDBNull(rs("OriginalRRRNumber")), "", rs("OriginalRRRNumber"))

                ' A null becomes "", and IsDate("") is False, so a null or unparsable value resets
                ' the mask to its empty placeholder. A valid date is written day first, for
                ' example 5 March of some year shows as 05/03/yyyy.
                If IsDate(IIf(IsDBNull(rs("OriginalRRRDate")), "", rs("OriginalRRRDate"))) = True Then
                    mskOriginalRRDate.Text = CDate(rs("OriginalRRRDate")).ToString("dd/MM/yyyy")
                Else
                    mskOriginalRRDate.Text = "__/__/____"
                End If

                txtPreviousRRRNumber.Text = IIf(IsDBNull(rs("PreviousRRRNumber")), "", rs("PreviousRRRNumber"))

                ' Unlike the other two dates, this one has no Else. A null or invalid previous
                ' date leaves the mask's existing text in place.
                If IsDate(IIf(IsDBNull(rs("PreviousRRRDate")), "", rs("PreviousRRRDate"))) = True Then
                    mskPreviousRRRDate.Text = CDate(rs("PreviousRRRDate")).ToString("dd/MM/yyyy")
                End If

                ' The stored ResponseTypeFlag value is shown in cboSupplementryFiled.
                cboSupplementryFiled.Text = IIf(IsDBNull(rs("ResponseTypeFlag")), "", rs("ResponseTypeFlag"))

                If IsDate(IIf(IsDBNull(rs("CITLetterDate")), "", rs("CITLetterDate"))) = True Then
                    mskCITLetterDate.Text = CDate(rs("CITLetterDate")).ToString("dd/MM/yyyy")
                Else
                    mskCITLetterDate.Text = "__/__/____"
                End If

                txtCITLetterRefNumber.Text = IIf(IsDBNull(rs("CITLetterRefNumber")), "", rs("CITLetterRefNumber"))
                txtPRName.Text = IIf(IsDBNull(rs("PRName")), "", rs("PRName"))
                txtAddressCIB.Text = IIf(IsDBNull(rs("AddressCIB")), "", rs("AddressCIB"))
                txtDesignation.Text = IIf(IsDBNull(rs("PRDesignation")), "", rs("PRDesignation"))
                txtPRFatherName.Text = IIf(IsDBNull(rs("PRFatherName")), "", rs("PRFatherName"))
                txtTotalTransaction.Text = IIf(IsDBNull(rs("NoOfTransaction")), "", rs("NoOfTransaction"))

                ' This field is assigned only when the column is not null, so a null keeps the
                ' previous text. A numeric value is converted to text implicitly.
                If Not IsDBNull(rs("ValueOfTransaction")) Then
                    txtTotalValueOfTrans.Text = rs("ValueOfTransaction")
                End If

                If IIf(IsDBNull(rs("CITCode")), "", rs("CITCode")).ToString.Trim <> "" Then
                    cboCITCode.Text = IIf(IsDBNull(rs("CITCode")), "", rs("CITCode")).ToString.Trim
                End If

                txtPlace.Text = IIf(IsDBNull(rs("VerificationPlace")), "", rs("VerificationPlace"))
                ' VerificationDate is copied as raw text through implicit conversion, not
                ' reformatted to dd/MM/yyyy like the masked dates above.
                txtDate.Text = IIf(IsDBNull(rs("VerificationDate")), "", rs("VerificationDate"))

                If IIf(IsDBNull(rs("medium")), "", rs("medium")).ToString.Trim <> "" Then
                    cboMedium.Text = IIf(IsDBNull(rs("medium")), "", rs("medium")).ToString.Trim
                End If

            End If
            ' The reader is closed only on the normal path. An error jumps straight to the handler
            ' before this line runs.
            rs.Close()
        Else
            ' MySQL path, running the same SQL string through Connect.GetReaderMysql.
            rsmysql = Connect.GetReaderMysql((sSQL))

            If rsmysql.Read Then
                txtName.Text = IIf(IsDBNull(rsmysql("Name")), "", rsmysql("Name"))
                txtFlat.Text = IIf(IsDBNull(rsmysql("FlatNo")), "", rsmysql("FlatNo"))
                txtFloor.Text = IIf(IsDBNull(rsmysql("FloorNo")), "", rsmysql("FloorNo"))
                txtBuilding.Text = IIf(IsDBNull(rsmysql("BuildingName")), "", rsmysql("BuildingName"))
                txtSector.Text = IIf(IsDBNull(rsmysql("BlockSector")), "", rsmysql("BlockSector"))
                txtRoad.Text = IIf(IsDBNull(rsmysql("Road")), "", rsmysql("Road"))
                txtColony.Text = IIf(IsDBNull(rsmysql("Colony")), "", rsmysql("Colony"))
                txtCity.Text = IIf(IsDBNull(rsmysql("City")), "", rsmysql("City"))

                If IIf(IsDBNull(rsmysql("state")), "", rsmysql("state")).ToString.Trim <> "" Then
                    ' Same exact-text state substitution as the SQL Server branch.
                    If IIf(IsDBNull(rsmysql("state")), "", rsmysql("state")) = "UTTARAKHAND" Then
                        cboState.Text = "UTTARANCHAL"
                    Else
                        cboState.Text = IIf(IsDBNull(rsmysql("state")), "", rsmysql("state"))
                    End If
                End If

                If IIf(IsDBNull(rsmysql("District")), "", rsmysql("District")).ToString.Trim <> "" Then
                    cboDistrict.Text = IIf(IsDBNull(rsmysql("District")), "", rsmysql("District")).ToString.Trim
                End If

                txtPin.Text = IIf(IsDBNull(rsmysql("PIN")), "", rsmysql("PIN"))

                If IIf(IsDBNull(rsmysql("Status")), "", rsmysql("Status")).ToString.Trim <> "" Then
                    cboStatus.Text = IIf(IsDBNull(rsmysql("Status")), "", rsmysql("Status")).ToString.Trim
                End If

                txtOriginalRRRNumber.Text = IIf(IsDBNull(rsmysql("OriginalRRRNumber")), "", rsmysql("OriginalRRRNumber"))

                ' Same date handling as the SQL Server branch. A null or invalid value resets the
                ' mask to its placeholder.
                If IsDate(IIf(IsDBNull(rsmysql("OriginalRRRDate")), "", rsmysql("OriginalRRRDate"))) = True Then
                    mskOriginalRRDate.Text = CDate(rsmysql("OriginalRRRDate")).ToString("dd/MM/yyyy")
                Else
                    mskOriginalRRDate.Text = "__/__/____"
                End If

                txtPreviousRRRNumber.Text = IIf(IsDBNull(rsmysql("PreviousRRRNumber")), "", rsmysql("PreviousRRRNumber"))

                ' As in the SQL Server branch, there is no Else here, so an unusable previous date
                ' leaves the mask untouched.
                If IsDate(IIf(IsDBNull(rsmysql("PreviousRRRDate")), "", rsmysql("PreviousRRRDate"))) = True Then
                    mskPreviousRRRDate.Text = CDate(rsmysql("PreviousRRRDate")).ToString("dd/MM/yyyy")
                End If

                cboSupplementryFiled.Text = IIf(IsDBNull(rsmysql("ResponseTypeFlag")), "", rsmysql("ResponseTypeFlag"))

                If IsDate(IIf(IsDBNull(rsmysql("CITLetterDate")), "", rsmysql("CITLetterDate"))) = True Then
                    mskCITLetterDate.Text = CDate(rsmysql("CITLetterDate")).ToString("dd/MM/yyyy")
                Else
                    mskCITLetterDate.Text = "__/__/____"
                End If

                txtCITLetterRefNumber.Text = IIf(IsDBNull(rsmysql("CITLetterRefNumber")), "", rsmysql("CITLetterRefNumber"))
                txtPRName.Text = IIf(IsDBNull(rsmysql("PRName")), "", rsmysql("PRName"))
                txtAddressCIB.Text = IIf(IsDBNull(rsmysql("AddressCIB")), "", rsmysql("AddressCIB"))
                txtDesignation.Text = IIf(IsDBNull(rsmysql("PRDesignation")), "", rsmysql("PRDesignation"))
                txtPRFatherName.Text = IIf(IsDBNull(rsmysql("PRFatherName")), "", rsmysql("PRFatherName"))
                txtTotalTransaction.Text = IIf(IsDBNull(rsmysql("NoOfTransaction")), "", rsmysql("NoOfTransaction"))

                ' A null transaction value leaves the existing text in place.
                If Not IsDBNull(rsmysql("ValueOfTransaction")) Then
                    txtTotalValueOfTrans.Text = rsmysql("ValueOfTransaction")
                End If

                If IIf(IsDBNull(rsmysql("CITCode")), "", rsmysql("CITCode")).ToString.Trim <> "" Then
                    cboCITCode.Text = IIf(IsDBNull(rsmysql("CITCode")), "", rsmysql("CITCode")).ToString.Trim
                End If

                txtPlace.Text = IIf(IsDBNull(rsmysql("VerificationPlace")), "", rsmysql("VerificationPlace"))
                txtDate.Text = IIf(IsDBNull(rsmysql("VerificationDate")), "", rsmysql("VerificationDate"))

                If IIf(IsDBNull(rsmysql("medium")), "", rsmysql("medium")).ToString.Trim <> "" Then
                    cboMedium.Text = IIf(IsDBNull(rsmysql("medium")), "", rsmysql("medium")).ToString.Trim
                End If

            End If
            ' Reached only when every assignment in this branch succeeded.
            rsmysql.Close()
        End If

' The shared exit point for both the normal path and the error handler's Resume.
exit_Renamed:
        Exit Sub
err_Renamed:
        ' Err.Description carries the message of the exception that triggered the jump.
        MsgBox("Error at frmForm61A : LoadForm61A " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and continues at exit_Renamed, so the routine returns
        ' normally to its caller instead of raising the error.
        Resume exit_Renamed
    End Sub

End Class
