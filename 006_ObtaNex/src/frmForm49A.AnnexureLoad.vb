' Fills the annexure fields of the form from the database. It reads one row of
' TDS_Form_No_49A_Annexure, matched to the record number shown in lblID, and copies it into text
' boxes and masked date boxes for annexure sections A, B and C. GalreRen_TDS.blnIsMySql picks the
' provider at run time, which is why both the SqlClient and MySqlClient imports are used, and the
' routine holds two copies of the same column-to-control mapping. Each column passes through a
' DBNull check, and each date column is either formatted or replaced with an empty mask. Any
' run-time error jumps to a handler that closes whichever reader was opened and reports the
' message.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient


Partial Friend Class frmForm49A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects lblID to hold the record's ID already. When no annexure row matches, Read returns
    ''' False and every control keeps whatever it showed before, so a caller that wants blank fields
    ''' must clear them first.
    ''' </summary>
    Private Sub LoadAnnexure()
        ' Any run-time error below jumps to L1, including a column name the reader does not know.
        On Error GoTo L1
        ' Val reads the leading numeric part of the label, so "17" gives ID49A=17, "17x" gives 17,
        ' and an empty or non-numeric label gives 0. The resulting number is joined straight into
        ' the SQL text.
        Dim strSql As String = "Select * From TDS_Form_No_49A_Annexure Where ID49A=" & Val(lblID.Text)
        ' Declared outside the branches and assigned as soon as a reader exists, so the handler at
        ' L1 can reach whichever one was opened. Both stay Nothing if GetReader or GetReaderMysql
        ' itself fails.
        Dim sqlRdr As SqlDataReader = Nothing
        Dim mySqlRdr As MySqlDataReader = Nothing

        ' Called before either reader is requested, and any error it raises is caught by the
        ' handler at L1.
        Call DataGateway.CheckDatabaseConnection()
        ' Both branches hold the same mapping because the two reader types share no code here, so
        ' a column added or renamed must be changed in each branch.
        If Not GalreRen_TDS.blnIsMySql Then
            Dim sdr As SqlDataReader
            sdr = Connect.GetReader(strSql)
            sqlRdr = sdr

            ' Only the first row is read, and any further rows with the same ID49A are ignored.
            If sdr.Read() Then
                ' IIf evaluates both arguments before choosing one. That is harmless here because
                ' indexing a null column returns DBNull rather than throwing, and the Object
                ' result is converted to text on assignment.
                txtAVerName.Text = IIf(IsDBNull(sdr("AVerName")) = True, "", sdr("AVerName"))
                txtAVFather.Text = IIf(IsDBNull(sdr("AVerFather")) = True, "", sdr("AVerFather"))
                txtAName.Text = IIf(IsDBNull(sdr("AName")) = True, "", sdr("AName"))
                txtAFatherName.Text = IIf(IsDBNull(sdr("AFatherName")) = True, "", sdr("AFatherName"))
                ' A null date becomes "", which IsDate rejects, so it lands in the Else branch. A
                ' non-null value that does not parse as a date also ends there instead of raising
                ' an error.
                If IsDate(IIf(IsDBNull(sdr("ADOB")) = True, "", sdr("ADOB"))) Then
                    ' A stored 5 March 2021 is shown as 05/03/2021. In a .NET custom format the
                    ' slash is replaced by the current culture's date separator.
                    mskADOB.Text = CDate(IIf(IsDBNull(sdr("ADOB")) = True, "", sdr("ADOB"))).ToString("dd/MM/yyyy")
                Else
                    ' Resets the mask to its blank pattern, so a record without this date does not
                    ' show the previous date.
                    mskADOB.Text = "__/__/____"
                End If
                txtAResAddress.Text = IIf(IsDBNull(sdr("AResAddress")) = True, "", sdr("AResAddress"))
                txtAOfficeAddress.Text = IIf(IsDBNull(sdr("AOfficeAddress")) = True, "", sdr("AOfficeAddress"))
                txtAPreviousName.Text = IIf(IsDBNull(sdr("APreviousName")) = True, "", sdr("APreviousName"))
                txtAIssuerAddress.Text = IIf(IsDBNull(sdr("AIssuerAddress")) = True, "", sdr("AIssuerAddress"))
                txtAIssuerName.Text = IIf(IsDBNull(sdr("AIssuerName")) = True, "", sdr("AIssuerName"))
                txtAIssuerDesignation.Text = IIf(IsDBNull(sdr("AIssuerDesignation")) = True, "", sdr("AIssuerDesignation"))
                ' Column and control names do not always match: AIssuerDepartment feeds
                ' txtADepartment and AIssuerIDNo feeds txtAIDCardNo, so search by column name when
                ' changing a field.
                txtADepartment.Text = IIf(IsDBNull(sdr("AIssuerDepartment")) = True, "", sdr("AIssuerDepartment"))
                txtAIDCardNo.Text = IIf(IsDBNull(sdr("AIssuerIDNo")) = True, "", sdr("AIssuerIDNo"))
                txtATelephone.Text = IIf(IsDBNull(sdr("AIssuerTelephone")) = True, "", sdr("AIssuerTelephone"))
                txtAMobile.Text = IIf(IsDBNull(sdr("AIssuerMobile")) = True, "", sdr("AIssuerMobile"))
                txtAPlace.Text = IIf(IsDBNull(sdr("AIssuerPlace")) = True, "", sdr("AIssuerPlace"))
                If IsDate(IIf(IsDBNull(sdr("AIssuerDate")) = True, "", sdr("AIssuerDate"))) Then
                    mskADate.Text = CDate(IIf(IsDBNull(sdr("AIssuerDate")) = True, "", sdr("AIssuerDate"))).ToString("dd/MM/yyyy")
                Else
                    mskADate.Text = "__/__/____"
                End If

                ' Section B follows the same null-to-empty rule and date handling as section A.
                txtBVerName.Text = IIf(IsDBNull(sdr("BVerName")) = True, "", sdr("BVerName"))
                txtBVerFather.Text = IIf(IsDBNull(sdr("BVerFather")) = True, "", sdr("BVerFather"))
                txtBSince.Text = IIf(IsDBNull(sdr("BSince")) = True, "", sdr("BSince"))
                txtBCompanyAddress.Text = IIf(IsDBNull(sdr("BCompanyAddress")) = True, "", sdr("BCompanyAddress"))
                txtBResAddress.Text = IIf(IsDBNull(sdr("BResAddress")) = True, "", sdr("BResAddress"))
                txtBRegNo.Text = IIf(IsDBNull(sdr("BRegNo")) = True, "", sdr("BRegNo"))
                txtBCompanyPAN.Text = IIf(IsDBNull(sdr("BCompPAN")) = True, "", sdr("BCompPAN"))
                ' BIssuerName goes to txtBFullName, another case where the column and control
                ' names differ.
                txtBFullName.Text = IIf(IsDBNull(sdr("BIssuerName")) = True, "", sdr("BIssuerName"))
                txtBDesignation.Text = IIf(IsDBNull(sdr("BIssuerDesignation")) = True, "", sdr("BIssuerDesignation"))
                txtBPAN.Text = IIf(IsDBNull(sdr("BIssuerPAN")) = True, "", sdr("BIssuerPAN"))
                txtBOfficeAddress.Text = IIf(IsDBNull(sdr("BIssuerOfficeAddress")) = True, "", sdr("BIssuerOfficeAddress"))
                txtBTelephone.Text = IIf(IsDBNull(sdr("BIssuerTelephone")) = True, "", sdr("BIssuerTelephone"))
                txtBMobile.Text = IIf(IsDBNull(sdr("BIssuerMobile")) = True, "", sdr("BIssuerMobile"))
                txtBPlace.Text = IIf(IsDBNull(sdr("BIssuerPlace")) = True, "", sdr("BIssuerPlace"))
                If IsDate(IIf(IsDBNull(sdr("BIssuerDate")) = True, "", sdr("BIssuerDate"))) Then
                    mskBDate.Text = CDate(IIf(IsDBNull(sdr("BIssuerDate")) = True, "", sdr("BIssuerDate"))).ToString("dd/MM/yyyy")
                Else
                    mskBDate.Text = "__/__/____"
                End If

                ' Section C repeats the pattern, and CIssuerAddress fills txtCOfficeAddress.
                txtCVerName.Text = IIf(IsDBNull(sdr("CVerName")) = True, "", sdr("CVerName"))
                txtCVerFather.Text = IIf(IsDBNull(sdr("CVerFather")) = True, "", sdr("CVerFather"))
                txtCAccountNo.Text = IIf(IsDBNull(sdr("CAccountNo")) = True, "", sdr("CAccountNo"))
                txtCName.Text = IIf(IsDBNull(sdr("CIssuerName")) = True, "", sdr("CIssuerName"))
                txtCDesignation.Text = IIf(IsDBNull(sdr("CIssuerDesignation")) = True, "", sdr("CIssuerDesignation"))
                txtCPAN.Text = IIf(IsDBNull(sdr("CIssuerPAN")) = True, "", sdr("CIssuerPAN"))
                txtCOfficeAddress.Text = IIf(IsDBNull(sdr("CIssuerAddress")) = True, "", sdr("CIssuerAddress"))
                txtCTelePhoneNo.Text = IIf(IsDBNull(sdr("CIssuerTelephone")) = True, "", sdr("CIssuerTelephone"))
                txtCMobileNo.Text = IIf(IsDBNull(sdr("CIssuerMobile")) = True, "", sdr("CIssuerMobile"))
                txtCPlace.Text = IIf(IsDBNull(sdr("CIssuerPlace")) = True, "", sdr("CIssuerPlace"))
                If IsDate(IIf(IsDBNull(sdr("CIssuerDate")) = True, "", sdr("CIssuerDate"))) Then
                    mskCDate.Text = CDate(IIf(IsDBNull(sdr("CIssuerDate")) = True, "", sdr("CIssuerDate"))).ToString("dd/MM/yyyy")
                Else
                    mskCDate.Text = "__/__/____"
                End If
            End If

            ' Closes the reader on the normal path. The handler closes only readers that are still
            ' open, so it does not close this one a second time.
            sdr.Close()

        Else
            Dim sdr As MySqlDataReader
            sdr = Connect.GetReaderMysql(strSql)
            ' Kept in mySqlRdr for the same reason sqlRdr is kept in the other branch.
            mySqlRdr = sdr

            ' Same first-row-only read and same mapping as the SqlClient branch, so the two
            ' branches must be kept in step.
            If sdr.Read() Then
                txtAVerName.Text = IIf(IsDBNull(sdr("AVerName")) = True, "", sdr("AVerName"))
                txtAVFather.Text = IIf(IsDBNull(sdr("AVerFather")) = True, "", sdr("AVerFather"))
                txtAName.Text = IIf(IsDBNull(sdr("AName")) = True, "", sdr("AName"))
                txtAFatherName.Text = IIf(IsDBNull(sdr("AFatherName")) = True, "", sdr("AFatherName"))
                If IsDate(IIf(IsDBNull(sdr("ADOB")) = True, "", sdr("ADOB"))) Then
                    mskADOB.Text = CDate(IIf(IsDBNull(sdr("ADOB")) = True, "", sdr("ADOB"))).ToString("dd/MM/yyyy")
                Else
                    mskADOB.Text = "__/__/____"
                End If
                txtAResAddress.Text = IIf(IsDBNull(sdr("AResAddress")) = True, "", sdr("AResAddress"))
                txtAOfficeAddress.Text = IIf(IsDBNull(sdr("AOfficeAddress")) = True, "", sdr("AOfficeAddress"))
                txtAPreviousName.Text = IIf(IsDBNull(sdr("APreviousName")) = True, "", sdr("APreviousName"))
                txtAIssuerAddress.Text = IIf(IsDBNull(sdr("AIssuerAddress")) = True, "", sdr("AIssuerAddress"))
                txtAIssuerName.Text = IIf(IsDBNull(sdr("AIssuerName")) = True, "", sdr("AIssuerName"))
                txtAIssuerDesignation.Text = IIf(IsDBNull(sdr("AIssuerDesignation")) = True, "", sdr("AIssuerDesignation"))
                txtADepartment.Text = IIf(IsDBNull(sdr("AIssuerDepartment")) = True, "", sdr("AIssuerDepartment"))
                txtAIDCardNo.Text = IIf(IsDBNull(sdr("AIssuerIDNo")) = True, "", sdr("AIssuerIDNo"))
                txtATelephone.Text = IIf(IsDBNull(sdr("AIssuerTelephone")) = True, "", sdr("AIssuerTelephone"))
                txtAMobile.Text = IIf(IsDBNull(sdr("AIssuerMobile")) = True, "", sdr("AIssuerMobile"))
                txtAPlace.Text = IIf(IsDBNull(sdr("AIssuerPlace")) = True, "", sdr("AIssuerPlace"))
                If IsDate(IIf(IsDBNull(sdr("AIssuerDate")) = True, "", sdr("AIssuerDate"))) Then
                    mskADate.Text = CDate(IIf(IsDBNull(sdr("AIssuerDate")) = True, "", sdr("AIssuerDate"))).ToString("dd/MM/yyyy")
                Else
                    mskADate.Text = "__/__/____"
                End If

                txtBVerName.Text = IIf(IsDBNull(sdr("BVerName")) = True, "", sdr("BVerName"))
                txtBVerFather.Text = IIf(IsDBNull(sdr("BVerFather")) = True, "", sdr("BVerFather"))
                txtBSince.Text = IIf(IsDBNull(sdr("BSince")) = True, "", sdr("BSince"))
                txtBCompanyAddress.Text = IIf(IsDBNull(sdr("BCompanyAddress")) = True, "", sdr("BCompanyAddress"))
                txtBResAddress.Text = IIf(IsDBNull(sdr("BResAddress")) = True, "", sdr("BResAddress"))
                txtBRegNo.Text = IIf(IsDBNull(sdr("BRegNo")) = True, "", sdr("BRegNo"))
                txtBCompanyPAN.Text = IIf(IsDBNull(sdr("BCompPAN")) = True, "", sdr("BCompPAN"))
                txtBFullName.Text = IIf(IsDBNull(sdr("BIssuerName")) = True, "", sdr("BIssuerName"))
                txtBDesignation.Text = IIf(IsDBNull(sdr("BIssuerDesignation")) = True, "", sdr("BIssuerDesignation"))
                txtBPAN.Text = IIf(IsDBNull(sdr("BIssuerPAN")) = True, "", sdr("BIssuerPAN"))
                txtBOfficeAddress.Text = IIf(IsDBNull(sdr("BIssuerOfficeAddress")) = True, "", sdr("BIssuerOfficeAddress"))
                txtBTelephone.Text = IIf(IsDBNull(sdr("BIssuerTelephone")) = True, "", sdr("BIssuerTelephone"))
                txtBMobile.Text = IIf(IsDBNull(sdr("BIssuerMobile")) = True, "", sdr("BIssuerMobile"))
                txtBPlace.Text = IIf(IsDBNull(sdr("BIssuerPlace")) = True, "", sdr("BIssuerPlace"))
                If IsDate(IIf(IsDBNull(sdr("BIssuerDate")) = True, "", sdr("BIssuerDate"))) Then
                    mskBDate.Text = CDate(IIf(IsDBNull(sdr("BIssuerDate")) = True, "", sdr("BIssuerDate"))).ToString("dd/MM/yyyy")
                Else
                    mskBDate.Text = "__/__/____"
                End If

                txtCVerName.Text = IIf(IsDBNull(sdr("CVerName")) = True, "", sdr("CVerName"))
                txtCVerFather.Text = IIf(IsDBNull(sdr("CVerFather")) = True, "", sdr("CVerFather"))
                txtCAccountNo.Text = IIf(IsDBNull(sdr("CAccountNo")) = True, "", sdr("CAccountNo"))
                txtCName.Text = IIf(IsDBNull(sdr("CIssuerName")) = True, "", sdr("CIssuerName"))
                txtCDesignation.Text = IIf(IsDBNull(sdr("CIssuerDesignation")) = True, "", sdr("CIssuerDesignation"))
                txtCPAN.Text = IIf(IsDBNull(sdr("CIssuerPAN")) = True, "", sdr("CIssuerPAN"))
                txtCOfficeAddress.Text = IIf(IsDBNull(sdr("CIssuerAddress")) = True, "", sdr("CIssuerAddress"))
                txtCTelePhoneNo.Text = IIf(IsDBNull(sdr("CIssuerTelephone")) = True, "", sdr("CIssuerTelephone"))
                txtCMobileNo.Text = IIf(IsDBNull(sdr("CIssuerMobile")) = True, "", sdr("CIssuerMobile"))
                txtCPlace.Text = IIf(IsDBNull(sdr("CIssuerPlace")) = True, "", sdr("CIssuerPlace"))
                If IsDate(IIf(IsDBNull(sdr("CIssuerDate")) = True, "", sdr("CIssuerDate"))) Then
                    mskCDate.Text = CDate(IIf(IsDBNull(sdr("CIssuerDate")) = True, "", sdr("CIssuerDate"))).ToString("dd/MM/yyyy")
                Else
                    mskCDate.Text = "__/__/____"
                End If
            End If

            ' Mirrors the close in the SqlClient branch above.
            sdr.Close()

        End If
' Both the success path and the error path leave through here, the latter by way of Resume.
L0:
        Exit Sub
L1:
        ' The IsClosed check avoids closing a reader twice when the error came after the branch's
        ' own Close.
        If sqlRdr IsNot Nothing AndAlso Not sqlRdr.IsClosed Then sqlRdr.Close()
        If mySqlRdr IsNot Nothing AndAlso Not mySqlRdr.IsClosed Then mySqlRdr.Close()
        ' Only the message is shown and no control is reset. Fields assigned before the error keep
        ' their new values, while the rest keep their old ones.
        MsgBox("Error at frmForm49A : LoadAnnexure " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume ends the error-handling state and clears Err before leaving through L0.
        Resume L0
    End Sub
End Class
