' Reads plain text carrying labels such as "F.Y.", "Filing Type :", "Status :" and
' "Acknowledgement No : ", and writes each return it finds into the TDS_ReturnDetails table. Each
' public method splits the text into lines and walks them once, building a list of clsReturnModel
' records. For each record it then looks for a match in the caller's dtRetDetails table by FY,
' form, quarter and receipt number. A match leads to an UPDATE of that row's Id, and no match
' leads to an INSERT for the given assessee. All methods share the connection cnTPTDS, opening it
' when it is not open, and the shown methods never close it. The methods differ in the form label
' they capture and in which parsed field they send as ReturnStatus.
Imports System.Data.SqlClient

Public Class clsReturnFile

    ''' <summary>
    ''' A record opens at each F.Y. line and is queued at its Acknowledgement No line; the labels in
    ''' between fill that record. Here both the update and the insert take ReturnStatus from
    ''' fillingType, and the insert sends "" for a missing form number.
    ''' </summary>
    Public Sub PopulateReturnFileDtls_24Q(ByVal strFile As String, ByVal lnAssesseeRet As Long, dtRetDetails As DataTable)

        Dim param As New List(Of clsReturnModel)
        ' In VB the literal "\n" is a backslash followed by n, which the regex engine reads as a
        ' newline. Text with CRLF endings therefore keeps a trailing carriage return on each line,
        ' which is why the field reads below strip vbCr.
        Dim strline() As String = Text.RegularExpressions.Regex.Split(strFile, "\n")

        ' Counts lines as they are visited, so it always equals the index of temp in strline; the
        ' date labels below use it to read the following line.
        Dim lncount As Short = 0
        Dim strFD As String
        ' Holds the form label once a line containing it is seen, and is copied into every record
        ' opened after that; records opened before any such line carry Nothing.
        Dim strFormNo As String
        Dim strQuery As String
        Dim objCmd As SqlCommand
        ' The record being filled; every label after an F.Y. line writes into the latest one, so
        ' the text is expected to give F.Y. before the date, type, status and acknowledgement
        ' lines.
        Dim objReturn As clsReturnModel
        Dim drRows() As DataRow

        For Each temp As String In strline
            ' The first line of the text is never examined, whatever it holds.
            If lncount > 0 Then
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Form 24Q") Then
                    strFormNo = "Form 24Q"
                End If
                ' The dots are regex wildcards, so any line holding F, any character, Y, any
                ' character matches and starts a new record.
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "F.Y.") Then
                    objReturn = New clsReturnModel()
                    ' Takes 12 characters from index 4, so the line must be at least 16 characters
                    ' long. Example: "F.Y. 2023-24 (Q1)" gives " 2023-24 (Q1", and removing
                    ' brackets and trimming leaves "2023-24 Q1".
                    Dim strVal As String = Trim(temp.Substring(4, 12).Replace("(", "").Replace(")", ""))
                    Dim subItems() As String = strVal.Split(" ")
                    objReturn.FormNo = strFormNo
                    objReturn.FY = subItems(0)
                    ' A year longer than 6 characters is rebuilt from its first four characters,
                    ' "-20" and its last two, so "2023-24" becomes "2023-2024"; one of 6
                    ' characters or fewer is kept as split.
                    If subItems(0).Length > 6 Then
                        objReturn.FY = Left(subItems(0), 4) + "-20" + Right(subItems(0), 2)
                    End If

                    ' The second space-separated piece is the quarter, "Q1" in the example above.
                    objReturn.Quarter = subItems(1)

                End If


                ' The date sits on the line after the label, read by index lncount + 1, so this
                ' label must not be the last line. IsDate and CDate parse with the current
                ' culture, and the result is stored as dd/MM/yyyy text; a value that does not
                ' parse leaves the field as it was.
                If temp.StartsWith("Filing Date") Then
                    strFD = strline(lncount + 1).ToString.Replace(vbCr, "").Replace(vbLf, "")
                    If IsDate(strFD) Then
                        objReturn.FilingReturnDate = CDate(strFD).ToString("dd/MM/yyyy")
                    End If
                    strFD = ""
                End If

                ' Read the same way as Filing Date; this is the value the commands below send as
                ' ReturnDate.
                If temp.StartsWith("Form submitted") Then
                    strFD = strline(lncount + 1).ToString.Replace(vbCr, "").Replace(vbLf, "")
                    If IsDate(strFD) Then
                        objReturn.FormSubmitted = CDate(strFD).ToString("dd/MM/yyyy")
                    End If
                    strFD = ""
                End If
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Filing Type :") And temp.Length >= 8 Then
                    ' "Filing Type :" is 13 characters long. When the line starts with it, this
                    ' takes the 8 characters after the label, and longer values are cut to 8. A
                    ' shorter line gives whatever follows the label.
                    objReturn.fillingType = Trim(Mid(temp, 14, 8).Replace(vbCr, ""))
                End If
                ' Keeps the whole line minus the label, with line breaks removed and spaces
                ' trimmed.
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Status :") Then
                    objReturn.Status = Trim(temp.Replace("Status :", "").Replace(vbCr, "").Replace(vbLf, ""))

                End If

                ' This label closes a record: the rest of the line becomes ReceiptNo and the
                ' current object is queued. A second such line before the next F.Y. line queues
                ' the same object again, and both entries then show the later number.
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Acknowledgement No : ") Then
                    objReturn.ReceiptNo = Trim(temp.Replace("Acknowledgement No : ", "").Replace(vbCr, "").Replace(vbLf, ""))
                    param.Add(objReturn)
                End If

            End If
            lncount = lncount + 1
        Next

        If param.Count > 0 Then

            For lnAdd As Short = 0 To param.Count - 1

                ' dtRetDetails is only read here and is not changed by the inserts, so two parsed
                ' records with the same four key values both take the insert branch.
                drRows = dtRetDetails.Select("FY='" & param(lnAdd).FY & "' and TDSForm='" & param(lnAdd).FormNo & "' and Quarter='" & param(lnAdd).Quarter & "' and ReceiptNo='" & param(lnAdd).ReceiptNo & "'")

                ' On a match, only the first matched row is updated, located by its Id; Val reads
                ' the leading number of the Id text, so an empty Id gives 0.
                If drRows.Length > 0 Then
                    strQuery = "Update TDS_ReturnDetails set ReceiptNo=@ReceiptNo,ReturnStatus=@ReturnStatus,ReturnDate=@ReturnDate where id=@id "
                    If cnTPTDS.State <> ConnectionState.Open Then cnTPTDS.Open()
                    objCmd = New SqlCommand(strQuery, cnTPTDS)
                    objCmd.Parameters.AddWithValue("Id", Val(drRows(0)("Id").ToString))
                    objCmd.Parameters.AddWithValue("ReceiptNo", param(lnAdd).ReceiptNo)
                    ' For this form the update takes ReturnStatus from the filing type;
                    ' CorrectionType is not touched on update.
                    objCmd.Parameters.AddWithValue("ReturnStatus", param(lnAdd).fillingType)
                    ' ReturnDate gets "" when no parseable Form submitted date was found,
                    ' otherwise the dd/MM/yyyy text.
                    If IsNothing(param(lnAdd).FormSubmitted) Then
                        objCmd.Parameters.AddWithValue("ReturnDate", "")
                    Else
                        objCmd.Parameters.AddWithValue("ReturnDate", param(lnAdd).FormSubmitted.ToString)

                    End If
                    objCmd.ExecuteNonQuery()
                Else
                    ' A new row gets AssesseeNo as the text of lnAssesseeRet and CorrectionType
                    ' from the parsed Status.
                    strQuery = "Insert into TDS_ReturnDetails(AssesseeNo,FY,TDSForm,Quarter,ReceiptNo,ReturnStatus,ReturnDate,CorrectionType) values(@AssesseeNo,@FY,@TDSForm,@Quarter,@ReceiptNo,@ReturnStatus,@ReturnDate,@CorrectionType)"
                    If cnTPTDS.State <> ConnectionState.Open Then cnTPTDS.Open()
                    objCmd = New SqlCommand(strQuery, cnTPTDS)
                    objCmd.Parameters.AddWithValue("AssesseeNo", lnAssesseeRet.ToString)
                    objCmd.Parameters.AddWithValue("FY", param(lnAdd).FY)
                    ' A record opened before any "Form 24Q" line has no form number, and "" is
                    ' stored for it.
                    If IsNothing(param(lnAdd).FormNo) Then
                        objCmd.Parameters.AddWithValue("TDSForm", "")
                    Else
                        objCmd.Parameters.AddWithValue("TDSForm", param(lnAdd).FormNo)
                    End If
                    objCmd.Parameters.AddWithValue("Quarter", param(lnAdd).Quarter)
                    objCmd.Parameters.AddWithValue("ReceiptNo", param(lnAdd).ReceiptNo)
                    objCmd.Parameters.AddWithValue("ReturnStatus", param(lnAdd).fillingType)
                    objCmd.Parameters.AddWithValue("CorrectionType", param(lnAdd).Status)
                    If IsNothing(param(lnAdd).FormSubmitted) Then
                        objCmd.Parameters.AddWithValue("ReturnDate", "")
                    Else
                        objCmd.Parameters.AddWithValue("ReturnDate", param(lnAdd).FormSubmitted.ToString)

                    End If
                    objCmd.ExecuteNonQuery()

                End If


            Next
        End If
    End Sub

    ''' <summary>
    ''' Parses the same layout for "Form 26Q". It differs from the 24Q method in two ways. Filing
    ''' Type keeps everything after the label rather than 8 characters. The update takes
    ''' ReturnStatus from Status, while the insert still takes it from the filing type.
    ''' </summary>
    Public Sub PopulateReturnFileDtls_26Q(ByVal strFile As String, ByVal lnAssesseeRet As Long, dtRetDetails As DataTable)

        Dim param As New List(Of clsReturnModel)
        Dim strline() As String = Text.RegularExpressions.Regex.Split(strFile, "\n")
        Dim lncount As Short = 0
        Dim strFD As String
        Dim strFormNo As String
        Dim strQuery As String
        Dim objCmd As SqlCommand
        Dim objReturn As clsReturnModel
        Dim drRows() As DataRow
        For Each temp As String In strline
            If lncount > 0 Then
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Form 26Q") Then
                    strFormNo = "Form 26Q"
                End If
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "F.Y.") Then
                    objReturn = New clsReturnModel()
                    Dim strVal As String = Trim(temp.Substring(4, 12).Replace("(", "").Replace(")", ""))
                    Dim subItems() As String = strVal.Split(" ")
                    objReturn.FormNo = strFormNo
                    objReturn.FY = subItems(0)
                    If subItems(0).Length > 6 Then
                        objReturn.FY = Left(subItems(0), 4) + "-20" + Right(subItems(0), 2)
                    End If

                    objReturn.Quarter = subItems(1)

                End If


                If temp.StartsWith("Filing Date") Then
                    strFD = strline(lncount + 1).ToString.Replace(vbCr, "").Replace(vbLf, "")
                    If IsDate(strFD) Then
                        objReturn.FilingReturnDate = CDate(strFD).ToString("dd/MM/yyyy")
                    End If
                    strFD = ""
                End If

                If temp.StartsWith("Form submitted") Then
                    strFD = strline(lncount + 1).ToString.Replace(vbCr, "").Replace(vbLf, "")
                    If IsDate(strFD) Then
                        objReturn.FormSubmitted = CDate(strFD).ToString("dd/MM/yyyy")
                    End If
                    strFD = ""
                End If
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Filing Type :") And temp.Length >= 8 Then
                    ' Keeps the whole rest of the line after the label, so "Filing Type : Regular"
                    ' gives "Regular" and longer values are not cut; the Length test applies to
                    ' the whole line, not to the value.
                    objReturn.fillingType = Trim(temp.Replace("Filing Type :", "").Replace(vbCr, "").Replace(vbLf, ""))
                End If
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Status :") Then
                    objReturn.Status = Trim(temp.Replace("Status :", "").Replace(vbCr, "").Replace(vbLf, ""))

                End If

                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Acknowledgement No : ") Then
                    objReturn.ReceiptNo = Trim(temp.Replace("Acknowledgement No : ", "").Replace(vbCr, "").Replace(vbLf, ""))
                    param.Add(objReturn)
                End If

            End If
            lncount = lncount + 1
        Next

        If param.Count > 0 Then

            For lnAdd As Short = 0 To param.Count - 1
                ' Same key lookup as for 24Q; the first matching row decides between update and
                ' insert.
                drRows = dtRetDetails.Select("FY='" & param(lnAdd).FY & "' and TDSForm='" & param(lnAdd).FormNo & "' and Quarter='" & param(lnAdd).Quarter & "' and ReceiptNo='" & param(lnAdd).ReceiptNo & "'")
                If drRows.Length > 0 Then
                    strQuery = "Update TDS_ReturnDetails set ReceiptNo=@ReceiptNo,ReturnStatus=@ReturnStatus,ReturnDate=@ReturnDate where id=@id "
                    If cnTPTDS.State <> ConnectionState.Open Then cnTPTDS.Open()
                    objCmd = New SqlCommand(strQuery, cnTPTDS)
                    objCmd.Parameters.AddWithValue("Id", Val(drRows(0)("Id").ToString))
                    objCmd.Parameters.AddWithValue("ReceiptNo", param(lnAdd).ReceiptNo)
                    ' For this form the update writes Status into ReturnStatus.
                    objCmd.Parameters.AddWithValue("ReturnStatus", param(lnAdd).Status)
                    If IsNothing(param(lnAdd).FormSubmitted) Then
                        objCmd.Parameters.AddWithValue("ReturnDate", "")
                    Else
                        objCmd.Parameters.AddWithValue("ReturnDate", param(lnAdd).FormSubmitted.ToString)

                    End If
                    objCmd.ExecuteNonQuery()
                Else


                    strQuery = "Insert into TDS_ReturnDetails(AssesseeNo,FY,TDSForm,Quarter,ReceiptNo,ReturnStatus,ReturnDate,CorrectionType) values(@AssesseeNo,@FY,@TDSForm,@Quarter,@ReceiptNo,@ReturnStatus,@ReturnDate,@CorrectionType)"
                    If cnTPTDS.State <> ConnectionState.Open Then cnTPTDS.Open()
                    objCmd = New SqlCommand(strQuery, cnTPTDS)
                    objCmd.Parameters.AddWithValue("AssesseeNo", lnAssesseeRet.ToString)
                    objCmd.Parameters.AddWithValue("FY", param(lnAdd).FY)
                    ' The form number is passed as it stands, with no "" substitution when it is
                    ' Nothing.
                    objCmd.Parameters.AddWithValue("TDSForm", param(lnAdd).FormNo)
                    objCmd.Parameters.AddWithValue("Quarter", param(lnAdd).Quarter)
                    objCmd.Parameters.AddWithValue("ReceiptNo", param(lnAdd).ReceiptNo)
                    objCmd.Parameters.AddWithValue("ReturnStatus", param(lnAdd).fillingType)
                    objCmd.Parameters.AddWithValue("CorrectionType", param(lnAdd).Status)
                    If IsNothing(param(lnAdd).FormSubmitted) Then
                        objCmd.Parameters.AddWithValue("ReturnDate", "")
                    Else
                        objCmd.Parameters.AddWithValue("ReturnDate", param(lnAdd).FormSubmitted.ToString)

                    End If
                    objCmd.ExecuteNonQuery()


                End If


            Next
        End If
    End Sub

    ''' <summary>
    ''' Parses the same layout for "Form 27Q", with Filing Type cut to 8 characters as in the 24Q
    ''' method. Both the update and the insert take ReturnStatus from Status, so a new row gets the
    ''' same value in ReturnStatus and CorrectionType.
    ''' </summary>
    Public Sub PopulateReturnFileDtls_27Q(ByVal strFile As String, ByVal lnAssesseeRet As Long, dtRetDetails As DataTable)

        Dim param As New List(Of clsReturnModel)
        Dim strline() As String = Text.RegularExpressions.Regex.Split(strFile, "\n")

        Dim lncount As Short = 0
        Dim strFD As String
        Dim strFormNo As String
        Dim strQuery As String
        Dim objCmd As SqlCommand
        Dim objReturn As clsReturnModel
        Dim drRows() As DataRow

        For Each temp As String In strline
            If lncount > 0 Then
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Form 27Q") Then
                    strFormNo = "Form 27Q"
                End If
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "F.Y.") Then
                    objReturn = New clsReturnModel()
                    Dim strVal As String = Trim(temp.Substring(4, 12).Replace("(", "").Replace(")", ""))
                    Dim subItems() As String = strVal.Split(" ")
                    objReturn.FormNo = strFormNo
                    objReturn.FY = subItems(0)
                    If subItems(0).Length > 6 Then
                        objReturn.FY = Left(subItems(0), 4) + "-20" + Right(subItems(0), 2)
                    End If

                    objReturn.Quarter = subItems(1)

                End If


                If temp.StartsWith("Filing Date") Then
                    strFD = strline(lncount + 1).ToString.Replace(vbCr, "").Replace(vbLf, "")
                    If IsDate(strFD) Then
                        objReturn.FilingReturnDate = CDate(strFD).ToString("dd/MM/yyyy")
                    End If
                    strFD = ""
                End If

                If temp.StartsWith("Form submitted") Then
                    strFD = strline(lncount + 1).ToString.Replace(vbCr, "").Replace(vbLf, "")
                    If IsDate(strFD) Then
                        objReturn.FormSubmitted = CDate(strFD).ToString("dd/MM/yyyy")
                    End If
                    strFD = ""
                End If
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Filing Type :") And temp.Length >= 8 Then
                    ' Mid is one-based, so start 14 is the first character after the 13-character
                    ' label; "Filing Type : Regular" gives " Regular", trimmed to "Regular".
                    objReturn.fillingType = Trim(Mid(temp, 14, 8).Replace(vbCr, ""))
                End If
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Status :") Then
                    objReturn.Status = Trim(temp.Replace("Status :", "").Replace(vbCr, "").Replace(vbLf, ""))

                End If

                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Acknowledgement No : ") Then
                    objReturn.ReceiptNo = Trim(temp.Replace("Acknowledgement No : ", "").Replace(vbCr, "").Replace(vbLf, ""))
                    param.Add(objReturn)
                End If

            End If
            lncount = lncount + 1
        Next

        If param.Count > 0 Then

            For lnAdd As Short = 0 To param.Count - 1

                ' Same four-column lookup as in the other methods.
                drRows = dtRetDetails.Select("FY='" & param(lnAdd).FY & "' and TDSForm='" & param(lnAdd).FormNo & "' and Quarter='" & param(lnAdd).Quarter & "' and ReceiptNo='" & param(lnAdd).ReceiptNo & "'")


                If drRows.Length > 0 Then
                    strQuery = "Update TDS_ReturnDetails set ReceiptNo=@ReceiptNo,ReturnStatus=@ReturnStatus,ReturnDate=@ReturnDate where id=@id "
                    If cnTPTDS.State <> ConnectionState.Open Then cnTPTDS.Open()
                    objCmd = New SqlCommand(strQuery, cnTPTDS)
                    objCmd.Parameters.AddWithValue("Id", Val(drRows(0)("Id").ToString))
                    objCmd.Parameters.AddWithValue("ReceiptNo", param(lnAdd).ReceiptNo)
                    ' ReturnStatus comes from the parsed Status on update.
                    objCmd.Parameters.AddWithValue("ReturnStatus", param(lnAdd).Status)
                    If IsNothing(param(lnAdd).FormSubmitted) Then
                        objCmd.Parameters.AddWithValue("ReturnDate", "")
                    Else
                        objCmd.Parameters.AddWithValue("ReturnDate", param(lnAdd).FormSubmitted.ToString)

                    End If
                    objCmd.ExecuteNonQuery()
                Else
                    strQuery = "Insert into TDS_ReturnDetails(AssesseeNo,FY,TDSForm,Quarter,ReceiptNo,ReturnStatus,ReturnDate,CorrectionType) values(@AssesseeNo,@FY,@TDSForm,@Quarter,@ReceiptNo,@ReturnStatus,@ReturnDate,@CorrectionType)"

                    If cnTPTDS.State <> ConnectionState.Open Then cnTPTDS.Open()
                    objCmd = New SqlCommand(strQuery, cnTPTDS)
                    objCmd.Parameters.AddWithValue("AssesseeNo", lnAssesseeRet.ToString)
                    objCmd.Parameters.AddWithValue("FY", param(lnAdd).FY)
                    objCmd.Parameters.AddWithValue("TDSForm", param(lnAdd).FormNo)
                    objCmd.Parameters.AddWithValue("Quarter", param(lnAdd).Quarter)
                    objCmd.Parameters.AddWithValue("ReceiptNo", param(lnAdd).ReceiptNo)
                    ' ReturnStatus here takes the same Status value that the next line sends as
                    ' CorrectionType.
                    objCmd.Parameters.AddWithValue("ReturnStatus", param(lnAdd).Status)
                    objCmd.Parameters.AddWithValue("CorrectionType", param(lnAdd).Status)
                    If IsNothing(param(lnAdd).FormSubmitted) Then
                        objCmd.Parameters.AddWithValue("ReturnDate", "")
                    Else
                        objCmd.Parameters.AddWithValue("ReturnDate", param(lnAdd).FormSubmitted.ToString)

                    End If
                    objCmd.ExecuteNonQuery()
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Parses the same layout for "Form 27EQ", cutting Filing Type to 8 characters. Only records
    ''' that carry a form number reach the database. The update takes ReturnStatus from Status and
    ''' the insert takes it from the filing type.
    ''' </summary>
    Public Sub PopulateReturnFileDtls_27EQ(ByVal strFile As String, ByVal lnAssesseeRet As Long, dtRetDetails As DataTable)

        Dim param As New List(Of clsReturnModel)
        Dim strline() As String = Text.RegularExpressions.Regex.Split(strFile, "\n")

        Dim lncount As Short = 0
        Dim strFD As String
        Dim strFormNo As String
        Dim strQuery As String
        Dim objCmd As SqlCommand
        Dim objReturn As clsReturnModel
        Dim drRows() As DataRow

        For Each temp As String In strline
            If lncount > 0 Then
                ' A record picks up "Form 27EQ" only if this line comes before its F.Y. line; the
                ' check at the write stage depends on that.
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Form 27EQ") Then
                    strFormNo = "Form 27EQ"
                End If
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "F.Y.") Then
                    objReturn = New clsReturnModel()
                    Dim strVal As String = Trim(temp.Substring(4, 12).Replace("(", "").Replace(")", ""))
                    Dim subItems() As String = strVal.Split(" ")
                    objReturn.FormNo = strFormNo
                    objReturn.FY = subItems(0)
                    If subItems(0).Length > 6 Then
                        objReturn.FY = Left(subItems(0), 4) + "-20" + Right(subItems(0), 2)
                    End If

                    objReturn.Quarter = subItems(1)

                End If


                If temp.StartsWith("Filing Date") Then
                    strFD = strline(lncount + 1).ToString.Replace(vbCr, "").Replace(vbLf, "")
                    If IsDate(strFD) Then
                        objReturn.FilingReturnDate = CDate(strFD).ToString("dd/MM/yyyy")
                    End If
                    strFD = ""
                End If

                If temp.StartsWith("Form submitted") Then
                    strFD = strline(lncount + 1).ToString.Replace(vbCr, "").Replace(vbLf, "")
                    If IsDate(strFD) Then
                        objReturn.FormSubmitted = CDate(strFD).ToString("dd/MM/yyyy")
                    End If
                    strFD = ""
                End If
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Filing Type :") And temp.Length >= 8 Then
                    objReturn.fillingType = Trim(Mid(temp, 14, 8).Replace(vbCr, ""))
                End If
                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Status :") Then
                    objReturn.Status = Trim(temp.Replace("Status :", "").Replace(vbCr, "").Replace(vbLf, ""))

                End If

                If Text.RegularExpressions.Regex.IsMatch(temp.ToString(), "Acknowledgement No : ") Then
                    objReturn.ReceiptNo = Trim(temp.Replace("Acknowledgement No : ", "").Replace(vbCr, "").Replace(vbLf, ""))
                    param.Add(objReturn)
                End If

            End If
            lncount = lncount + 1
        Next

        If param.Count > 0 Then

            For lnAdd As Short = 0 To param.Count - 1
                ' The lookup runs for every record, including those the next check skips.
                drRows = dtRetDetails.Select("FY='" & param(lnAdd).FY & "' and TDSForm='" & param(lnAdd).FormNo & "' and Quarter='" & param(lnAdd).Quarter & "' and ReceiptNo='" & param(lnAdd).ReceiptNo & "'")
                ' Records opened before any "Form 27EQ" line have a Nothing form number and are
                ' neither updated nor inserted.
                If Not IsNothing(param(lnAdd).FormNo) Then
                    If drRows.Length > 0 Then
                        strQuery = "Update TDS_ReturnDetails set ReceiptNo=@ReceiptNo,ReturnStatus=@ReturnStatus,ReturnDate=@ReturnDate where id=@id "

                        If cnTPTDS.State <> ConnectionState.Open Then cnTPTDS.Open()
                        objCmd = New SqlCommand(strQuery, cnTPTDS)
                        objCmd.Parameters.AddWithValue("Id", Val(drRows(0)("Id").ToString))
                        objCmd.Parameters.AddWithValue("ReceiptNo", param(lnAdd).ReceiptNo)
                        ' On update, ReturnStatus is filled from the parsed Status.
                        objCmd.Parameters.AddWithValue("ReturnStatus", param(lnAdd).Status)
                        If IsNothing(param(lnAdd).FormSubmitted) Then
                            objCmd.Parameters.AddWithValue("ReturnDate", "")
                        Else
                            objCmd.Parameters.AddWithValue("ReturnDate", param(lnAdd).FormSubmitted.ToString)

                        End If
                        objCmd.ExecuteNonQuery()

                    Else
                        strQuery = "Insert into TDS_ReturnDetails(AssesseeNo,FY,TDSForm,Quarter,ReceiptNo,ReturnStatus,ReturnDate,CorrectionType) values(@AssesseeNo,@FY,@TDSForm,@Quarter,@ReceiptNo,@ReturnStatus,@ReturnDate,@CorrectionType)"

                        If cnTPTDS.State <> ConnectionState.Open Then cnTPTDS.Open()
                        objCmd = New SqlCommand(strQuery, cnTPTDS)
                        objCmd.Parameters.AddWithValue("AssesseeNo", lnAssesseeRet.ToString)
                        objCmd.Parameters.AddWithValue("FY", param(lnAdd).FY)
                        objCmd.Parameters.AddWithValue("TDSForm", param(lnAdd).FormNo)
                        objCmd.Parameters.AddWithValue("Quarter", param(lnAdd).Quarter)
                        objCmd.Parameters.AddWithValue("ReceiptNo", param(lnAdd).ReceiptNo)
                        ' On insert, ReturnStatus is filled from the filing type while
                        ' CorrectionType gets Status.
                        objCmd.Parameters.AddWithValue("ReturnStatus", param(lnAdd).fillingType)
                        objCmd.Parameters.AddWithValue("CorrectionType", param(lnAdd).Status)
                        If IsNothing(param(lnAdd).FormSubmitted) Then
                            objCmd.Parameters.AddWithValue("ReturnDate", "")
                        Else
                            objCmd.Parameters.AddWithValue("ReturnDate", param(lnAdd).FormSubmitted.ToString)

                        End If
                        objCmd.ExecuteNonQuery()
                    End If
                End If


            Next
        End If
    End Sub


End Class

''' <summary>
''' One parsed return, all values held as text; the methods above queue one instance per
''' acknowledgement line and read it back when building the SQL parameters.
''' </summary>
Public Class clsReturnModel
    ''' <summary>
    ''' Either the year as split from the F.Y. line or, when longer than 6 characters, the rebuilt
    ''' "2023-2024" form.
    ''' </summary>
    Public Property FY As String
    ''' <summary>
    ''' Copied from the form label seen before the F.Y. line, or Nothing if none was seen.
    ''' </summary>
    Public Property FormNo As String
    Public Property Quarter As String
    ''' <summary>
    ''' dd/MM/yyyy text built from the line after "Filing Date", or Nothing if that line did not
    ''' parse as a date.
    ''' </summary>
    Public Property FilingReturnDate As String
    Public Property Acceptedatefiling As String
    ''' <summary>
    ''' dd/MM/yyyy text built from the line after "Form submitted"; sent as ReturnDate, with "" used
    ''' when it is Nothing.
    ''' </summary>
    Public Property FormSubmitted As String
    ''' <summary>
    ''' Either the 8 characters after the label, trimmed, or the whole rest of the line, depending
    ''' on which method parsed it.
    ''' </summary>
    Public Property fillingType As String
    Public Property Status As String
    ''' <summary>
    ''' Text after "Acknowledgement No : "; it is part of the key used to match rows in
    ''' dtRetDetails.
    ''' </summary>
    Public Property ReceiptNo As String
    Public Property RRRNo As String
End Class
