' Fills the Form 15H controls from the TDS_Form15H row whose ID matches the number shown in lblID,
' after checking the database connection and the table. Each column is copied into its control,
' with DBNull turned into an empty string so no control is handed a DBNull. The date of birth is
' reformatted, the state and status combo boxes are cleared when blank, and five check boxes are
' set from stored "True" values. A runtime error shows a message box and ends the load, keeping
' whatever controls were already filled.
Imports System.Data.OleDb
Imports FarPoint
Imports System.Linq
Imports System.ComponentModel
Imports System.Data.SqlClient
Partial Public Class frmForm15HOld
    Inherits System.Windows.Forms.Form

    Private Sub LoadForm15H()
        ' Any error from here on jumps to PROC_ERR. Assignments made before the failure are not
        ' undone, so the form can be left partly loaded.
        On Error GoTo PROC_ERR


        Dim dt As New Data.DataTable
        ' The connection is checked and the table ensured before GetTable runs. The query below
        ' depends on both being in place.
        CheckDatabaseConnection()
        checkForm15HTable()
        ' Val keeps only the leading number of the label, so the SQL always gets a numeric
        ' literal. For example, "12abc" becomes 12 and an empty label becomes 0.
        Dim sSQL As String = "Select * From TDS_Form15H Where ID = " + Val(lblID.Text).ToString + ""
        dt = GetTable(sSQL)

        ' If no row matches, every assignment is skipped and the controls keep their previous
        ' contents. Only the first returned row is read.
        If dt.Rows.Count > 0 Then
            ' A null DOB is turned into "" first, and IsDate("") is False, so both null and
            ' non-date values fall through to the placeholder.
            If IsDate(IIf(IsDBNull(dt.Rows(0)("DOB")), "", dt.Rows(0)("DOB"))) Then

                ' For example, a stored date of 7 March 1950 shows as "07/03/1950". That is the
                ' same day/month/year layout as the underscore placeholder.
                txt15HDOB.Text = CDate(IIf(IsDBNull(dt.Rows(0)("DOB")), "", dt.Rows(0)("DOB"))).ToString("dd/MM/yyyy")


            Else
                txt15HDOB.Text = "__/__/____"
            End If
            ' Each IIf returns an Object that is converted to text on assignment. A numeric Age of
            ' 62 therefore displays as "62".
            txt15HAge.Text = IIf(IsDBNull(dt.Rows(0)("Age")), "", dt.Rows(0)("Age"))
            lblFY.Text = IIf(IsDBNull(dt.Rows(0)("FY")), "", dt.Rows(0)("FY"))
            ' The same NameOfAssessee column fills two separate controls.
            txtNameOfAssessee.Text = IIf(IsDBNull(dt.Rows(0)("NameOfAssessee")), "", dt.Rows(0)("NameOfAssessee"))
            txt15HName.Text = IIf(IsDBNull(dt.Rows(0)("NameOfAssessee")), "", dt.Rows(0)("NameOfAssessee"))

            txt15HPAN.Text = IIf(IsDBNull(dt.Rows(0)("PAN")), "", dt.Rows(0)("PAN"))
            txt15HArea.Text = IIf(IsDBNull(dt.Rows(0)("Area")), "", dt.Rows(0)("Area"))
            txt15Hflat.Text = IIf(IsDBNull(dt.Rows(0)("Flat")), "", dt.Rows(0)("Flat"))

            txtNameOfPremises.Text = IIf(IsDBNull(dt.Rows(0)("Premises")), "", dt.Rows(0)("Premises"))
            txt15HRoad.Text = IIf(IsDBNull(dt.Rows(0)("Road")), "", dt.Rows(0)("Road"))
            txt15HPIN.Text = IIf(IsDBNull(dt.Rows(0)("PIN")), "", dt.Rows(0)("PIN"))
            txt15HTown.Text = IIf(IsDBNull(dt.Rows(0)("Town")), "", dt.Rows(0)("Town"))
            txt15HEmail.Text = IIf(IsDBNull(dt.Rows(0)("Email")), "", dt.Rows(0)("Email"))

            ' A null state is treated the same as an empty one.
            If IIf(IsDBNull(dt.Rows(0)("state")), "", dt.Rows(0)("state")) <> "" Then
                cmb15HState.Text = dt.Rows(0)("state")
            Else
                ' A blank value sets SelectedIndex to -1, which clears any selection left from an
                ' earlier record instead of keeping it.
                cmb15HState.SelectedIndex = -1
            End If

            txt15HNameOfBusiness.Text = IIf(IsDBNull(dt.Rows(0)("NameOfBusiness")), "", dt.Rows(0)("NameOfBusiness"))
            txt15HPresentWard.Text = IIf(IsDBNull(dt.Rows(0)("PWard")), "", dt.Rows(0)("PWard"))
            txt15HLastAssessement.Text = IIf(IsDBNull(dt.Rows(0)("LAssessementYear")), "", dt.Rows(0)("LAssessementYear"))
            txt15HWard.Text = IIf(IsDBNull(dt.Rows(0)("Ward")), "", dt.Rows(0)("Ward"))
            txt15HMobile.Text = IIf(IsDBNull(dt.Rows(0)("Mobile")), "", dt.Rows(0)("Mobile"))
            txt15HSTD.Text = IIf(IsDBNull(dt.Rows(0)("STD")), "", dt.Rows(0)("STD"))
            txt15HTelephone.Text = IIf(IsDBNull(dt.Rows(0)("Telephone")), "", dt.Rows(0)("Telephone"))
            txt15HAreaCode.Text = IIf(IsDBNull(dt.Rows(0)("AOCode")), "", dt.Rows(0)("AOCode"))
            txt15HAOType.Text = IIf(IsDBNull(dt.Rows(0)("AOType")), "", dt.Rows(0)("AOType"))
            txt15HRangeCode.Text = IIf(IsDBNull(dt.Rows(0)("RangeCode")), "", dt.Rows(0)("RangeCode"))
            txt15HAONo.Text = IIf(IsDBNull(dt.Rows(0)("AONo")), "", dt.Rows(0)("AONo"))

            ' These P-prefixed columns fill a second set of code fields that parallel the four
            ' above.
            txt15HPAreaCode.Text = IIf(IsDBNull(dt.Rows(0)("PAOCode")), "", dt.Rows(0)("PAOCode"))
            txt15HPAOType.Text = IIf(IsDBNull(dt.Rows(0)("PAOType")), "", dt.Rows(0)("PAOType"))
            txt15HPRangeCode.Text = IIf(IsDBNull(dt.Rows(0)("PRangeCode")), "", dt.Rows(0)("PRangeCode"))
            txt15HPAONo.Text = IIf(IsDBNull(dt.Rows(0)("PAONo")), "", dt.Rows(0)("PAONo"))

            txtJurisdictional.Text = IIf(IsDBNull(dt.Rows(0)("Jurisdictional")), "", dt.Rows(0)("Jurisdictional"))

            ' The column name ETotalncome must match the table exactly as written.
            txtEstimatedIncome.Text = IIf(IsDBNull(dt.Rows(0)("ETotalncome")), "", dt.Rows(0)("ETotalncome"))
            txt15HDate11.Text = IIf(IsDBNull(dt.Rows(0)("Date1")), "", dt.Rows(0)("Date1"))
            txt15HNameOfPerson.Text = IIf(IsDBNull(dt.Rows(0)("NameOfPerson")), "", dt.Rows(0)("NameOfPerson"))
            txt15hTAN.Text = IIf(IsDBNull(dt.Rows(0)("TAN2")), "", dt.Rows(0)("TAN2"))
            txt15HPANOfPerson.Text = IIf(IsDBNull(dt.Rows(0)("PAN2")), "", dt.Rows(0)("PAN2"))

            txt15HAddress.Text = IIf(IsDBNull(dt.Rows(0)("Address2")), "", dt.Rows(0)("Address2"))
            txt15HEmail2.Text = IIf(IsDBNull(dt.Rows(0)("Email2")), "", dt.Rows(0)("Email2"))
            txt15HTelephone2.Text = IIf(IsDBNull(dt.Rows(0)("Telephone2")), "", dt.Rows(0)("Telephone2"))
            txt15HSTD2.Text = IIf(IsDBNull(dt.Rows(0)("STD2")), "", dt.Rows(0)("STD2"))
            txt15HMobile2.Text = IIf(IsDBNull(dt.Rows(0)("Mobile2")), "", dt.Rows(0)("Mobile2"))

            txtPeriod2.Text = IIf(IsDBNull(dt.Rows(0)("Period2")), "", dt.Rows(0)("Period2"))
            txtDateOfDeclaration2.Text = IIf(IsDBNull(dt.Rows(0)("DateofDeclaration2")), "", dt.Rows(0)("DateofDeclaration2"))
            txtDateOfIncome.Text = IIf(IsDBNull(dt.Rows(0)("DateofIncome2")), "", dt.Rows(0)("DateofIncome2"))
            txt15HNSCDateOfDeclaration.Text = IIf(IsDBNull(dt.Rows(0)("DateOfDistribution2")), "", dt.Rows(0)("DateOfDistribution2"))
            txt15hDate2.Text = IIf(IsDBNull(dt.Rows(0)("Date2")), "", dt.Rows(0)("Date2"))
            txt15HAccountNo2.Text = IIf(IsDBNull(dt.Rows(0)("AccNo2")), "", dt.Rows(0)("AccNo2"))
            txt15HCommissioner.Text = IIf(IsDBNull(dt.Rows(0)("Commissioner2")), "", dt.Rows(0)("Commissioner2"))
            txt15HPlace2.Text = IIf(IsDBNull(dt.Rows(0)("Place2")), "", dt.Rows(0)("Place2"))
            txtAmountOfIncome2.Text = IIf(IsDBNull(dt.Rows(0)("AmountOfIncome")), "", dt.Rows(0)("AmountOfIncome"))

            txtEstimatedTotalIncomeFromSources.Text = IIf(IsDBNull(dt.Rows(0)("EstimatedIncomeFromSource")), "", dt.Rows(0)("EstimatedIncomeFromSource"))
            ' Same blank-clears rule as the state combo, applied to Status2.
            If IIf(IsDBNull(dt.Rows(0)("Status2")), "", dt.Rows(0)("Status2")) <> "" Then
                cmb15HStatus2.Text = dt.Rows(0)("Status2")
            Else
                cmb15HStatus2.SelectedIndex = -1
            End If

            txt15HPlace.Text = IIf(IsDBNull(dt.Rows(0)("Place1")), "", dt.Rows(0)("Place1"))
            txt15HPreviousYear.Text = IIf(IsDBNull(dt.Rows(0)("PreviousYear")), "", dt.Rows(0)("PreviousYear"))

            ' A null flag leaves the check box as it was. A value equal to "True" checks it, and
            ' any other non-null value unchecks it.
            If Not IsDBNull(dt.Rows(0)("chkSch1")) Then
                If dt.Rows(0)("chkSch1") = "True" Then
                    Check1.Checked = True
                Else
                    Check1.Checked = False
                End If
            End If
            ' Same null and "True" handling as chkSch1.
            If Not IsDBNull(dt.Rows(0)("chkSch2")) Then
                If dt.Rows(0)("chkSch2") = "True" Then
                    Check2.Checked = True
                Else
                    Check2.Checked = False
                End If
            End If
            ' Same null and "True" handling as chkSch1.
            If Not IsDBNull(dt.Rows(0)("chkSch3")) Then
                If dt.Rows(0)("chkSch3") = "True" Then
                    Check3.Checked = True
                Else
                    Check3.Checked = False
                End If
            End If
            ' Same null and "True" handling as chkSch1.
            If Not IsDBNull(dt.Rows(0)("chkSch4")) Then
                If dt.Rows(0)("chkSch4") = "True" Then
                    Check4.Checked = True
                Else
                    Check4.Checked = False
                End If
            End If
            ' Same null and "True" handling as chkSch1.
            If Not IsDBNull(dt.Rows(0)("chkSch5")) Then
                If dt.Rows(0)("chkSch5") = "True" Then
                    Check5.Checked = True
                Else
                    Check5.Checked = False
                End If
            End If
        End If
' Normal completion and the error path both leave through this label.
PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmForm15H : LoadForm15H" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the pending error before exiting, so the caller never sees the exception.
        Resume PROC_EXIT
    End Sub

End Class
