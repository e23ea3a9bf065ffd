' Fills the Form 15H declarant fields from the database when a name is picked in the assessee
' combo box, and refills or hands off the address block when the corporate check box changes. The
' combo handler first discards selections that carry no usable key. It then reads one row, either
' from deductee details by PAN or from assessee info by number, using a SQL Server or MySQL reader
' as blnIsMySql chooses. Both readers map the same columns to the same controls, and a missing row
' blanks the fields so the previous person's data does not stay on screen. The corporate handler
' pulls values from frmAssesseeIndex and strAssesseeName, or defers to PopulateDeductorInfo.
Imports System.Data.SqlClient

Partial Public Class frmForm15H
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Which table is queried depends on whether optDeductee or optAssessee is checked; with
    ''' neither checked the handler does nothing after its guards.
    ''' </summary>
    Private Sub cbo15HNameOfAssessee_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo15HNameOfAssessee.SelectedIndexChanged
        ' Any runtime error jumps to L1, which reports it, closes an open reader and leaves
        ' through L0.
        On Error GoTo L1
        Dim dr As SqlClient.SqlDataReader
        Dim drMysql As MySql.Data.MySqlClient.MySqlDataReader
        Dim StrSQL As String

        ' An index of -1 means no item is selected, which also happens when the list is cleared.
        If cbo15HNameOfAssessee.SelectedIndex = -1 Then
            Exit Sub
        End If
        ' A data-bound combo box can show the type name of its row objects while binding is still
        ' in progress, so that text is treated as no real selection.
        If cbo15HNameOfAssessee.Text = "System.Data.DataRowView" Then
            Exit Sub
        End If
        ' While blnLoadList is set, selection changes raised during list loading are ignored
        ' rather than triggering a lookup for each one.
        If blnLoadList Then
            Exit Sub
        End If

        If optDeductee.Checked Then
            ' An item whose text is empty carries no key to look up, so the fields are left as
            ' they are.
            If cbo15HNameOfAssessee.Items(cbo15HNameOfAssessee.SelectedIndex).ToString = "" Then
                Exit Sub
            End If
            ' The first column of the selected row supplies the PAN; single quotes are doubled so
            ' a quote in the value stays inside the SQL string literal.
            StrSQL = "Select * From TDS_DeducteeDetails Where PAN ='" & Replace(cbo15HNameOfAssessee.Items(cbo15HNameOfAssessee.SelectedIndex)(0).ToString, "'", "''") & "'"
            CheckDatabaseConnection()
            ' This mapping reads no date of birth from deductee rows, so the date box is reset to
            ' its empty mask placeholder before the lookup.
            txt15HDOB.Text = "__/__/____"
            If Not blnIsMySql Then
                dr = GetReader(StrSQL)
                If dr.Read = True Then
                    ' IIf evaluates both arms, but the IsDBNull test means a NULL column yields an
                    ' empty string and a non-NULL value is converted to text on assignment.
                    txt15HPAN.Text = IIf(IsDBNull(dr!PAN), "", dr!PAN)
                    txt15HName.Text = IIf(IsDBNull(dr!DeducteeName), "", dr!DeducteeName)
                    txtNameOfAssessee.Text = IIf(IsDBNull(dr!DeducteeName), "", dr!DeducteeName)
                    txt15Hflat.Text = IIf(IsDBNull(dr!Address1), "", dr!Address1)
                    txtNameOfPremises.Text = IIf(IsDBNull(dr!Address2), "", dr!Address2)
                    txt15HArea.Text = IIf(IsDBNull(dr!Address3), "", dr!Address3)
                    txt15HRoad.Text = ""
                    txt15HPIN.Text = IIf(IsDBNull(dr!Pin), "", dr!Pin)
                    ' Address3 fills both the area and the town boxes; road, email, state and
                    ' phone boxes are cleared because the deductee query maps nothing to them.
                    txt15HTown.Text = IIf(IsDBNull(dr!Address3), "", dr!Address3)
                    txt15HEmail.Text = ""
                    cmb15HState.Text = ""
                    txt15HSTD.Text = ""
                    txt15HTelephone.Text = ""
                    txt15HMobile.Text = ""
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
                    ' A missing row sets the state combo to no selection, whereas a found deductee
                    ' only empties its text.
                    cmb15HState.SelectedIndex = -1
                    txt15HSTD.Text = ""
                    txt15HTelephone.Text = ""
                    txt15HMobile.Text = ""
                End If
                ' Closing the reader here frees it before the next query; if an error occurs
                ' first, the handler at L1 closes it instead.
                dr.Close()
            Else
                ' Same column mapping as the SQL Server branch, read through the MySQL reader.
                drMysql = GetReaderMysql(StrSQL)
                If drMysql.Read = True Then
                    txt15HPAN.Text = IIf(IsDBNull(drMysql!PAN), "", drMysql!PAN)
                    txt15HName.Text = IIf(IsDBNull(drMysql!DeducteeName), "", drMysql!DeducteeName)
                    txtNameOfAssessee.Text = IIf(IsDBNull(drMysql!DeducteeName), "", drMysql!DeducteeName)
                    txt15Hflat.Text = IIf(IsDBNull(drMysql!Address1), "", drMysql!Address1)
                    txtNameOfPremises.Text = IIf(IsDBNull(drMysql!Address2), "", drMysql!Address2)
                    txt15HArea.Text = IIf(IsDBNull(drMysql!Address3), "", drMysql!Address3)
                    txt15HRoad.Text = ""
                    txt15HPIN.Text = IIf(IsDBNull(drMysql!Pin), "", drMysql!Pin)
                    txt15HTown.Text = IIf(IsDBNull(drMysql!Address3), "", drMysql!Address3)
                    txt15HEmail.Text = ""
                    cmb15HState.Text = ""
                    txt15HSTD.Text = ""
                    txt15HTelephone.Text = ""
                    txt15HMobile.Text = ""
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
                    txt15HSTD.Text = ""
                    txt15HTelephone.Text = ""
                    txt15HMobile.Text = ""
                End If
                drMysql.Close()
            End If
        ElseIf optAssessee.Checked Then
            ' Here the connection check runs before the empty-item test, unlike the deductee
            ' branch.
            CheckDatabaseConnection()
            If cbo15HNameOfAssessee.Items(cbo15HNameOfAssessee.SelectedIndex).ToString = "" Then
                Exit Sub
            End If

            ' The key is appended to the SQL without quotes, so only a numeric first column goes
            ' on to the query; anything else leaves the fields untouched.
            If Not IsNumeric(cbo15HNameOfAssessee.Items(cbo15HNameOfAssessee.SelectedIndex)(0).ToString) Then Exit Sub

            StrSQL = "Select * From TDS_AssesseeInfo Where AssesseeNo =" & cbo15HNameOfAssessee.Items(cbo15HNameOfAssessee.SelectedIndex)(0).ToString

            If Not blnIsMySql Then
                dr = GetReader(StrSQL)
                If dr.Read = True Then
                    txt15HPAN.Text = IIf(IsDBNull(dr!PAN), "", dr!PAN)
                    txt15HName.Text = IIf(IsDBNull(dr!Assessee_Name), "", dr!Assessee_Name)
                    txtNameOfAssessee.Text = IIf(IsDBNull(dr!Assessee_Name), "", dr!Assessee_Name)
                    ' A NULL date becomes an empty string, which IsDate rejects, so the box falls
                    ' back to the placeholder; any value IsDate accepts is converted with CDate
                    ' and shown as two-digit day, two-digit month and four-digit year separated by
                    ' slashes.
                    If IsDate(IIf(IsDBNull(dr!Date_of_Birth), "", dr!Date_of_Birth)) Then
                        txt15HDOB.Text = CDate(IIf(IsDBNull(dr!Date_of_Birth), "", dr!Date_of_Birth)).ToString("dd/MM/yyyy")
                    Else
                        txt15HDOB.Text = "__/__/____"
                    End If
                    txt15Hflat.Text = IIf(IsDBNull(dr!Address1), "", dr!Address1)
                    txtNameOfPremises.Text = IIf(IsDBNull(dr!Address2), "", dr!Address2)
                    txt15HArea.Text = IIf(IsDBNull(dr!Address3), "", dr!Address3)
                    ' Unlike deductee rows, assessee rows supply a fourth address line, city,
                    ' email, state, STD code, phone and mobile, so every box is filled from its
                    ' own column.
                    txt15HRoad.Text = IIf(IsDBNull(dr!Address4), "", dr!Address4)
                    txt15HPIN.Text = IIf(IsDBNull(dr!PIN), "", dr!PIN)
                    txt15HTown.Text = IIf(IsDBNull(dr!City), "", dr!City)
                    txt15HTown.Text = IIf(IsDBNull(dr!City), "", dr!City)
                    txt15HEmail.Text = IIf(IsDBNull(dr!eMail), "", dr!eMail)
                    cmb15HState.Text = IIf(IsDBNull(dr!State), "", dr!State)
                    txt15HSTD.Text = IIf(IsDBNull(dr!STDCode), "", dr!STDCode)
                    txt15HTelephone.Text = IIf(IsDBNull(dr!Phone), "", dr!Phone)
                    txt15HMobile.Text = IIf(IsDBNull(dr!MobileNo), "", dr!MobileNo)
                Else
                    ' The not-found path blanks the name, date of birth, address and contact
                    ' fields.
                    txt15HPAN.Text = ""
                    txt15HName.Text = ""
                    txtNameOfAssessee.Text = ""
                    ' The date box goes back to its mask placeholder rather than an empty string.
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
                    txt15HSTD.Text = ""
                    txt15HTelephone.Text = ""
                    txt15HMobile.Text = ""
                End If
                dr.Close()
            Else
                ' Mirrors the SQL Server branch column for column, including the date handling.
                drMysql = GetReaderMysql(StrSQL)
                If drMysql.Read = True Then
                    txt15HPAN.Text = IIf(IsDBNull(drMysql!PAN), "", drMysql!PAN)
                    txt15HName.Text = IIf(IsDBNull(drMysql!Assessee_Name), "", drMysql!Assessee_Name)
                    txtNameOfAssessee.Text = IIf(IsDBNull(drMysql!Assessee_Name), "", drMysql!Assessee_Name)
                    If IsDate(IIf(IsDBNull(drMysql!Date_of_Birth), "", drMysql!Date_of_Birth)) Then
                        txt15HDOB.Text = CDate(IIf(IsDBNull(drMysql!Date_of_Birth), "", drMysql!Date_of_Birth)).ToString("dd/MM/yyyy")
                    Else
                        txt15HDOB.Text = "__/__/____"
                    End If
                    txt15Hflat.Text = IIf(IsDBNull(drMysql!Address1), "", drMysql!Address1)
                    txtNameOfPremises.Text = IIf(IsDBNull(drMysql!Address2), "", drMysql!Address2)
                    txt15HArea.Text = IIf(IsDBNull(drMysql!Address3), "", drMysql!Address3)
                    txt15HRoad.Text = IIf(IsDBNull(drMysql!Address4), "", drMysql!Address4)
                    txt15HPIN.Text = IIf(IsDBNull(drMysql!PIN), "", drMysql!PIN)
                    txt15HTown.Text = IIf(IsDBNull(drMysql!City), "", drMysql!City)
                    txt15HTown.Text = IIf(IsDBNull(drMysql!City), "", drMysql!City)
                    txt15HEmail.Text = IIf(IsDBNull(drMysql!eMail), "", drMysql!eMail)
                    cmb15HState.Text = IIf(IsDBNull(drMysql!State), "", drMysql!State)
                    txt15HSTD.Text = IIf(IsDBNull(drMysql!STDCode), "", drMysql!STDCode)
                    txt15HTelephone.Text = IIf(IsDBNull(drMysql!Phone), "", drMysql!Phone)
                    txt15HMobile.Text = IIf(IsDBNull(drMysql!MobileNo), "", drMysql!MobileNo)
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
                    txt15HSTD.Text = ""
                    txt15HTelephone.Text = ""
                    txt15HMobile.Text = ""
                End If

                drMysql.Close()
            End If
        End If


L0:     Exit Sub
' The message carries Err.Description from the failing step; the fields keep whatever values were
' written before the error.
L1:     MsgBox("Error at frmForm15G : cboNameOfAssessee_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' dr and drMysql start as Nothing, so only a reader that was actually opened and is still
        ' open gets closed.
        If Not dr Is Nothing AndAlso Not dr.IsClosed Then dr.Close()
        If Not drMysql Is Nothing AndAlso Not drMysql.IsClosed Then drMysql.Close()
        ' Resume L0 clears the error state and leaves through Exit Sub.
        Resume L0
    End Sub

    ''' <summary>
    ''' Unchecking restores the declarant's own details from the assessee form; checking hands
    ''' filling of the fields to PopulateDeductorInfo.
    ''' </summary>
    Private Sub chkCorporate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCorporate.CheckedChanged
        If chkCorporate.Checked = False Then
            ' Values come from controls on the frmAssesseeIndex form instance, so they reflect
            ' whatever that form currently holds.
            txt15Hflat.Text = frmAssesseeIndex.txtFlat.Text
            txtNameOfPremises.Text = frmAssesseeIndex.txtPremises.Text
            txt15HArea.Text = frmAssesseeIndex.txtArea.Text
            txt15HRoad.Text = frmAssesseeIndex.txtRoad.Text
            ' The name comes from strAssesseeName rather than a control, trimmed of surrounding
            ' spaces.
            txt15HName.Text = Trim(strAssesseeName)
            cmb15HState.Text = frmAssesseeIndex.cboState.Text
            txt15HTown.Text = frmAssesseeIndex.txtCity.Text
            txt15HPIN.Text = frmAssesseeIndex.mskPIN.Text
            txt15HEmail.Text = frmAssesseeIndex.txtEmail1.Text
            txt15HSTD.Text = frmAssesseeIndex.txtSTD1.Text
            txt15HTelephone.Text = frmAssesseeIndex.txtPhone1.Text
            txt15HMobile.Text = frmAssesseeIndex.txtMobile1.Text
            ' The second person's block of name, PAN, TAN, address and contact boxes is emptied so
            ' no values left from an earlier fill remain.
            txt15HNameOfPerson.Text = ""
            txt15HPANOfPerson.Text = ""
            txt15hTAN.Text = ""
            txt15HAddress.Text = ""
            txt15HEmail2.Text = ""
            txt15HSTD2.Text = ""
            txt15HTelephone2.Text = ""
            txt15HMobile2.Text = ""
            ' The declaration, income-credited and second date boxes all default to today's date
            ' in dd/MM/yyyy form, and the second place box is cleared.
            txtDateOfDeclarationReceived.Text = System.DateTime.Today.ToString("dd/MM/yyyy")
            txtDateOfIncomecredited.Text = System.DateTime.Today.ToString("dd/MM/yyyy")
            txt15hDate2.Text = System.DateTime.Today.ToString("dd/MM/yyyy")
            txt15HPlace2.Text = ""
        Else
            Call PopulateDeductorInfo()
        End If
    End Sub
End Class
