' Fills the Form 15H entry fields from the database when a name is picked in cbo15HNameOfAssessee.
' The option buttons choose the source: optDeductee looks up TDS_DeducteeDetails by PAN, and
' optAssessee looks up TDS_AssesseeInfo by AssesseeNo, with the key taken from the first column of
' the selected item in both cases. The shared flag blnIsMySql picks between the SQL Server reader
' from GetReader and the MySQL reader from GetReaderMysql, and each pair of branches writes the
' same columns to the same controls. A found row copies its columns into the text boxes, with NULL
' turned into an empty string, and a miss clears the fields; either way the last-assessment box
' receives lblFY's text. Any runtime error goes to a handler that reports it, closes whichever
' reader is open and exits.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient

Partial Public Class frmForm15HOld
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of selection, so picking another entry overwrites or clears every field
    ''' that the previous pick filled.
    ''' </summary>
    Private Sub cbo15HNameOfAssessee_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo15HNameOfAssessee.SelectedIndexChanged
        Dim sSQL As String
        ' Only one of the two readers is opened on a given call, depending on blnIsMySql; the
        ' error handler tests each one for Nothing before closing it.
        Dim oDataRead As SqlDataReader
        Dim oDataReadMysql As MySqlDataReader

        ' From here on, any runtime error skips the remaining steps and lands at L1.
        On Error GoTo L1

        ' An index of -1 means nothing is selected, so there is no key to look up.
        If cbo15HNameOfAssessee.SelectedIndex = -1 Then Exit Sub
        ' While the combo's data source is being bound, its text can show the type name of its
        ' DataRowView items rather than a real entry; that state is skipped.
        If cbo15HNameOfAssessee.Text = "System.Data.DataRowView" Then Exit Sub
        ' Nothing is looked up while blnLoadList is True, so code that fills the list can set it
        ' to stop this handler from running a query for each item.
        If blnLoadList = True Then Exit Sub

        If optDeductee.Checked = True Then
            ' An item whose text is empty yields no key, and the fields keep their current values.
            If cbo15HNameOfAssessee.Items(cbo15HNameOfAssessee.SelectedIndex).ToString = "" Then Exit Sub
            ' The PAN is quoted as a string literal, and each single quote in it is doubled so the
            ' value stays inside the quotes.
            sSQL = "Select * From TDS_DeducteeDetails " & _
                    "Where PAN ='" & Replace(cbo15HNameOfAssessee.Items(cbo15HNameOfAssessee.SelectedIndex)(0).ToString, "'", "''") & "'"
            CheckDatabaseConnection()
            ' The deductee table supplies no date of birth to this form, so the date box is reset
            ' to the empty mask and stays that way whether or not a row is found.
            txt15HDOB.Text = "__/__/____"

            ' Both database branches below map the same columns to the same controls; a change to
            ' one branch has to be repeated in the other.
            If blnIsMySql = False Then
                oDataRead = GetReader(sSQL)
                If oDataRead.Read Then
                    ' The IsDBNull test turns a NULL column into an empty string before it reaches
                    ' the text box. IIf evaluates both of its arguments, so the column is read
                    ' even when it is NULL.
                    txt15HPAN.Text = IIf(IsDBNull(oDataRead.Item("PAN")), "", oDataRead.Item("PAN"))
                    txt15HName.Text = IIf(IsDBNull(oDataRead.Item("DeducteeName")), "", oDataRead.Item("DeducteeName"))

                    txtNameOfAssessee.Text = IIf(IsDBNull(oDataRead.Item("DeducteeName")), "", oDataRead.Item("DeducteeName"))
                    ' Address1 to Address3 fill the flat, premises and area boxes; Address3 is
                    ' also copied into the town box, so a NULL Address3 leaves both area and town
                    ' empty.
                    txt15Hflat.Text = IIf(IsDBNull(oDataRead.Item("Address1")), "", oDataRead.Item("Address1"))
                    txtNameOfPremises.Text = IIf(IsDBNull(oDataRead.Item("Address2")), "", oDataRead.Item("Address2"))
                    txt15HArea.Text = IIf(IsDBNull(oDataRead.Item("Address3")), "", oDataRead.Item("Address3"))
                    ' The road box is blanked because this query gives it no column.
                    txt15HRoad.Text = ""
                    txt15HPIN.Text = IIf(IsDBNull(oDataRead.Item("Pin")), "", oDataRead.Item("Pin"))

                    txt15HTown.Text = IIf(IsDBNull(oDataRead.Item("Address3")), "", oDataRead.Item("Address3"))

                    ' The boxes for fields with no deductee column are blanked so that nothing
                    ' from an earlier selection stays behind.
                    txt15HEmail.Text = ""
                    cmb15HState.Text = ""
                    txt15HNameOfBusiness.Text = ""
                    txt15HSTD.Text = ""
                    txt15HTelephone.Text = ""
                    txt15HWard.Text = ""
                    txt15HMobile.Text = ""
                    txt15HPresentWard.Text = ""

                    ' The last-assessment box takes the year shown in lblFY in every outcome,
                    ' found or not.
                    txt15HLastAssessement.Text = lblFY.Text
                Else
                    ' On a miss, every field is cleared; the state combo loses its selection here,
                    ' while a found row only blanks its text.
                    txt15HPAN.Text = ""
                    txt15HName.Text = ""

                    txtNameOfAssessee.Text = ""
                    txt15Hflat.Text = ""
                    txtNameOfPremises.Text = ""
                    txt15HArea.Text = ""
                    txt15HRoad.Text = ""
                    txt15HPIN.Text = ""
                    txt15HTown.Text = ""
                    txt15HEmail.Text = ""

                    cmb15HState.SelectedIndex = -1
                    txt15HNameOfBusiness.Text = ""
                    txt15HSTD.Text = ""
                    txt15HTelephone.Text = ""
                    txt15HWard.Text = ""
                    txt15HMobile.Text = ""
                    txt15HPresentWard.Text = ""
                    txt15HLastAssessement.Text = lblFY.Text
                End If
                ' The reader is closed before the handler returns, so the next query starts
                ' without an open reader.
                oDataRead.Close()
            Else
                ' MySQL path, identical in mapping to the SQL Server path above.
                oDataReadMysql = GetReaderMysql(sSQL)
                If oDataReadMysql.Read Then
                    txt15HPAN.Text = IIf(IsDBNull(oDataReadMysql.Item("PAN")), "", oDataReadMysql.Item("PAN"))
                    txt15HName.Text = IIf(IsDBNull(oDataReadMysql.Item("DeducteeName")), "", oDataReadMysql.Item("DeducteeName"))

                    txtNameOfAssessee.Text = IIf(IsDBNull(oDataReadMysql.Item("DeducteeName")), "", oDataReadMysql.Item("DeducteeName"))
                    txt15Hflat.Text = IIf(IsDBNull(oDataReadMysql.Item("Address1")), "", oDataReadMysql.Item("Address1"))
                    txtNameOfPremises.Text = IIf(IsDBNull(oDataReadMysql.Item("Address2")), "", oDataReadMysql.Item("Address2"))
                    txt15HArea.Text = IIf(IsDBNull(oDataReadMysql.Item("Address3")), "", oDataReadMysql.Item("Address3"))
                    txt15HRoad.Text = ""
                    txt15HPIN.Text = IIf(IsDBNull(oDataReadMysql.Item("Pin")), "", oDataReadMysql.Item("Pin"))

                    txt15HTown.Text = IIf(IsDBNull(oDataReadMysql.Item("Address3")), "", oDataReadMysql.Item("Address3"))

                    txt15HEmail.Text = ""
                    cmb15HState.Text = ""
                    txt15HNameOfBusiness.Text = ""
                    txt15HSTD.Text = ""
                    txt15HTelephone.Text = ""
                    txt15HWard.Text = ""
                    txt15HMobile.Text = ""
                    txt15HPresentWard.Text = ""

                    txt15HLastAssessement.Text = lblFY.Text
                Else
                    txt15HPAN.Text = ""
                    txt15HName.Text = ""

                    txtNameOfAssessee.Text = ""
                    txt15Hflat.Text = ""
                    txtNameOfPremises.Text = ""
                    txt15HArea.Text = ""
                    txt15HRoad.Text = ""
                    txt15HPIN.Text = ""
                    txt15HTown.Text = ""
                    txt15HEmail.Text = ""

                    cmb15HState.SelectedIndex = -1
                    txt15HNameOfBusiness.Text = ""
                    txt15HSTD.Text = ""
                    txt15HTelephone.Text = ""
                    txt15HWard.Text = ""
                    txt15HMobile.Text = ""
                    txt15HPresentWard.Text = ""
                    txt15HLastAssessement.Text = lblFY.Text
                End If
                oDataReadMysql.Close()
            End If

        ElseIf optAssessee.Checked = True Then
            ' In this branch the connection check happens before the item is validated, so it
            ' still runs even when the checks just below exit early.
            CheckDatabaseConnection()
            If cbo15HNameOfAssessee.Items(cbo15HNameOfAssessee.SelectedIndex).ToString = "" Then Exit Sub
            ' The key is placed in the SQL without quotes, so a non-numeric first column ends the
            ' handler and leaves the fields as they were.
            If Not IsNumeric(cbo15HNameOfAssessee.Items(cbo15HNameOfAssessee.SelectedIndex)(0).ToString) Then Exit Sub
            ' AssesseeNo is matched as a number, such as "Where AssesseeNo =12" for a key of 12.
            sSQL = "Select * From TDS_AssesseeInfo Where AssesseeNo =" & cbo15HNameOfAssessee.Items(cbo15HNameOfAssessee.SelectedIndex)(0).ToString

            If blnIsMySql = False Then
                oDataRead = GetReader(sSQL)
                If oDataRead.Read Then
                    txt15HPAN.Text = IIf(IsDBNull(oDataRead.Item("PAN")), "", oDataRead.Item("PAN"))
                    txt15HName.Text = IIf(IsDBNull(oDataRead.Item("Assessee_Name")), "", oDataRead.Item("Assessee_Name"))

                    txtNameOfAssessee.Text = IIf(IsDBNull(oDataRead.Item("Assessee_Name")), "", oDataRead.Item("Assessee_Name"))

                    ' A NULL date becomes an empty string, which IsDate rejects, so the mask
                    ' placeholder is shown instead. A valid date is formatted as two-digit day,
                    ' two-digit month and four-digit year separated by slashes, which matches the
                    ' "__/__/____" mask.
                    If IsDate(IIf(IsDBNull(oDataRead.Item("Date_of_Birth")), "", oDataRead.Item("Date_of_Birth"))) Then
                        txt15HDOB.Text = CDate(IIf(IsDBNull(oDataRead.Item("Date_of_Birth")), "", oDataRead.Item("Date_of_Birth"))).ToString("dd/MM/yyyy")
                    Else
                        txt15HDOB.Text = "__/__/____"
                    End If
                    txt15Hflat.Text = IIf(IsDBNull(oDataRead.Item("Address1")), "", oDataRead.Item("Address1"))
                    txtNameOfPremises.Text = IIf(IsDBNull(oDataRead.Item("Address2")), "", oDataRead.Item("Address2"))
                    txt15HArea.Text = IIf(IsDBNull(oDataRead.Item("Address3")), "", oDataRead.Item("Address3"))
                    ' Unlike the deductee lookup, this table provides Address4 for the road box
                    ' and a separate City column for the town box.
                    txt15HRoad.Text = IIf(IsDBNull(oDataRead.Item("Address4")), "", oDataRead.Item("Address4"))
                    txt15HPIN.Text = IIf(IsDBNull(oDataRead.Item("PIN")), "", oDataRead.Item("PIN"))
                    txt15HTown.Text = IIf(IsDBNull(oDataRead.Item("City")), "", oDataRead.Item("City"))

                    txt15HTown.Text = IIf(IsDBNull(oDataRead.Item("City")), "", oDataRead.Item("City"))
                    txt15HEmail.Text = IIf(IsDBNull(oDataRead.Item("eMail")), "", oDataRead.Item("eMail"))
                    ' The state is written as combo text and is not looked up in the combo's list,
                    ' so a stored value that is not in the list still appears as text.
                    cmb15HState.Text = IIf(IsDBNull(oDataRead.Item("State")), "", oDataRead.Item("State"))
                    txt15HNameOfBusiness.Text = IIf(IsDBNull(oDataRead.Item("Office_Name")), "", oDataRead.Item("Office_Name"))
                    txt15HSTD.Text = IIf(IsDBNull(oDataRead.Item("STDCode")), "", oDataRead.Item("STDCode"))
                    txt15HTelephone.Text = IIf(IsDBNull(oDataRead.Item("Phone")), "", oDataRead.Item("Phone"))
                    ' The single Ward column fills both the ward box and the present-ward box.
                    txt15HWard.Text = IIf(IsDBNull(oDataRead.Item("Ward")), "", oDataRead.Item("Ward"))
                    txt15HMobile.Text = IIf(IsDBNull(oDataRead.Item("MobileNo")), "", oDataRead.Item("MobileNo"))

                    txt15HPresentWard.Text = IIf(IsDBNull(oDataRead.Item("Ward")), "", oDataRead.Item("Ward"))
                    txt15HLastAssessement.Text = lblFY.Text
                Else
                    ' On a miss, every field is cleared, including the assessee name box and the
                    ' date of birth.
                    txt15HPAN.Text = ""
                    txtNameOfAssessee.Text = ""
                    ' The date box goes back to its mask placeholder and not to an empty string.
                    txt15HDOB.Text = "__/__/____"
                    txt15HName.Text = ""
                    txt15Hflat.Text = ""
                    txtNameOfPremises.Text = ""
                    txt15HArea.Text = ""
                    txt15HRoad.Text = ""
                    txt15HPIN.Text = ""
                    txt15HTown.Text = ""
                    txt15HEmail.Text = ""
                    txt15HTown.Text = ""
                    cmb15HState.SelectedIndex = -1
                    txt15HNameOfBusiness.Text = ""
                    txt15HSTD.Text = ""
                    txt15HTelephone.Text = ""
                    txt15HWard.Text = ""
                    txt15HMobile.Text = ""
                    txt15HPresentWard.Text = ""
                    txt15HLastAssessement.Text = lblFY.Text
                End If
                ' The reader is closed before leaving the branch.
                oDataRead.Close()
            Else
                ' MySQL path; it reads the same columns in the same order as the SQL Server path
                ' above.
                oDataReadMysql = GetReaderMysql(sSQL)
                If oDataReadMysql.Read Then
                    txt15HPAN.Text = IIf(IsDBNull(oDataReadMysql.Item("PAN")), "", oDataReadMysql.Item("PAN"))
                    txt15HName.Text = IIf(IsDBNull(oDataReadMysql.Item("Assessee_Name")), "", oDataReadMysql.Item("Assessee_Name"))
                    txtNameOfAssessee.Text = IIf(IsDBNull(oDataReadMysql.Item("Assessee_Name")), "", oDataReadMysql.Item("Assessee_Name"))

                    If IsDate(IIf(IsDBNull(oDataReadMysql.Item("Date_of_Birth")), "", oDataReadMysql.Item("Date_of_Birth"))) Then
                        txt15HDOB.Text = CDate(IIf(IsDBNull(oDataReadMysql.Item("Date_of_Birth")), "", oDataReadMysql.Item("Date_of_Birth"))).ToString("dd/MM/yyyy")
                    Else
                        txt15HDOB.Text = "__/__/____"
                    End If
                    txt15Hflat.Text = IIf(IsDBNull(oDataReadMysql.Item("Address1")), "", oDataReadMysql.Item("Address1"))
                    txtNameOfPremises.Text = IIf(IsDBNull(oDataReadMysql.Item("Address2")), "", oDataReadMysql.Item("Address2"))
                    txt15HArea.Text = IIf(IsDBNull(oDataReadMysql.Item("Address3")), "", oDataReadMysql.Item("Address3"))
                    txt15HRoad.Text = IIf(IsDBNull(oDataReadMysql.Item("Address4")), "", oDataReadMysql.Item("Address4"))
                    txt15HPIN.Text = IIf(IsDBNull(oDataReadMysql.Item("PIN")), "", oDataReadMysql.Item("PIN"))
                    txt15HTown.Text = IIf(IsDBNull(oDataReadMysql.Item("City")), "", oDataReadMysql.Item("City"))

                    txt15HTown.Text = IIf(IsDBNull(oDataReadMysql.Item("City")), "", oDataReadMysql.Item("City"))
                    txt15HEmail.Text = IIf(IsDBNull(oDataReadMysql.Item("eMail")), "", oDataReadMysql.Item("eMail"))
                    cmb15HState.Text = IIf(IsDBNull(oDataReadMysql.Item("State")), "", oDataReadMysql.Item("State"))
                    txt15HNameOfBusiness.Text = IIf(IsDBNull(oDataReadMysql.Item("Office_Name")), "", oDataReadMysql.Item("Office_Name"))
                    txt15HSTD.Text = IIf(IsDBNull(oDataReadMysql.Item("STDCode")), "", oDataReadMysql.Item("STDCode"))
                    txt15HTelephone.Text = IIf(IsDBNull(oDataReadMysql.Item("Phone")), "", oDataReadMysql.Item("Phone"))
                    txt15HWard.Text = IIf(IsDBNull(oDataReadMysql.Item("Ward")), "", oDataReadMysql.Item("Ward"))
                    txt15HMobile.Text = IIf(IsDBNull(oDataReadMysql.Item("MobileNo")), "", oDataReadMysql.Item("MobileNo"))

                    txt15HPresentWard.Text = IIf(IsDBNull(oDataReadMysql.Item("Ward")), "", oDataReadMysql.Item("Ward"))
                    txt15HLastAssessement.Text = lblFY.Text
                Else
                    txt15HPAN.Text = ""
                    txt15HName.Text = ""
                    txtNameOfAssessee.Text = ""
                    txt15HDOB.Text = "__/__/____"
                    txt15Hflat.Text = ""
                    txtNameOfPremises.Text = ""
                    txt15HArea.Text = ""
                    txt15HRoad.Text = ""
                    txt15HPIN.Text = ""
                    txt15HTown.Text = ""
                    txt15HEmail.Text = ""
                    txt15HTown.Text = ""
                    cmb15HState.SelectedIndex = -1
                    txt15HNameOfBusiness.Text = ""
                    txt15HSTD.Text = ""
                    txt15HTelephone.Text = ""
                    txt15HWard.Text = ""
                    txt15HMobile.Text = ""
                    txt15HPresentWard.Text = ""
                    txt15HLastAssessement.Text = lblFY.Text
                End If
                ' The MySQL reader is closed whether or not a row was found.
                oDataReadMysql.Close()
            End If

        End If
' Common exit point, reached normally or by Resume after an error.
L0:
        Exit Sub
L1:
        ' The message shows the error text from Err.Description, and the fields stay in whatever
        ' partial state they reached before the error.
        MsgBox("Error at frmForm15G : cboNameOfAssessee_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Whichever reader is still open is closed, so that an error in the middle of the field
        ' mapping does not leave it open.
        If Not oDataRead Is Nothing AndAlso Not oDataRead.IsClosed Then oDataRead.Close()
        If Not oDataReadMysql Is Nothing AndAlso Not oDataReadMysql.IsClosed Then oDataReadMysql.Close()
        ' Resume clears the error state and continues at L0, which leaves the handler.
        Resume L0
    End Sub

End Class
