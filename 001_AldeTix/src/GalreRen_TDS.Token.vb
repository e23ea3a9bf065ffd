' The portal tokens a deductor's saved login gives (kept in TDS_AssesseeInfo), apart so that 006,
' which links the return-details form calling them, takes this file too.
Imports System.Globalization
Imports System.Threading.Tasks

Partial Module GalreRen_TDS

    ''' <summary>
    ''' Exposes TaxProUtility under this name; GetTPToken reaches the portal only through it, both
    ''' for the login request and for disconnecting an already active session.
    ''' </summary>
    Public ReadOnly Property GalreRenUtility As TPITTDSTools.TaxProTools
        Get
            Return TaxProUtility
        End Get
    End Property

    ''' <summary>
    ''' Returns the portal token for a deductor. It reuses the TToken/TVTo pair stored in
    ''' TDS_AssesseeInfo while that pair has not expired. Otherwise it asks the portal for a new
    ''' token and writes it back with a fresh expiry. When TempAssesseeNo is zero or less, nothing
    ''' is read or written, so every such call goes to the portal. Failures come back through
    ''' TxnOutcome, and any exception is turned into a failed response rather than passed to the
    ''' caller.
    ''' </summary>
    Public Async Function GetTPToken(UID As String, Pwd As String, TempAssesseeNo As Long) As Task(Of TPITTDSTools.TxnRespWithReferenceID)
        Dim TxnResp As New TPITTDSTools.TxnRespWithReferenceID

        Try
            Dim strAppToken As String = ""
            ' Starts ten minutes in the past so that a deductor with no row, or with no stored
            ' expiry, counts as expired and gets a new token.
            Dim dtExpiryDateTime As Date = DateTime.Now.AddMinutes(-10)

            If TempAssesseeNo > 0 Then
                Dim strSqlT As String = "Select TToken,TVTo From TDS_AssesseeInfo Where AssesseeNo =" & TempAssesseeNo.ToString
                Dim dt As DataTable = GetTable(strSqlT)
                If (dt.Rows.Count > 0) Then
                    ' A DBNull column becomes an empty string, which the test below treats the
                    ' same as having no token.
                    strAppToken = IIf(IsDBNull(dt.Rows(0)("TToken")), "", dt.Rows(0)("TToken"))

                    Dim strExpiryDateTime As String = IIf(IsDBNull(dt.Rows(0)("TVTo")), "", dt.Rows(0)("TVTo"))
                    If Not String.IsNullOrEmpty(strExpiryDateTime) Then
                        ' Stored expiries come in two shapes, day-month-year with slashes or with
                        ' dashes. The slash pattern quotes its separators so the invariant culture
                        ' reads them as literal slashes.
                        If strExpiryDateTime.Contains("/") Then
                            'Date format was different earilier
                            dtExpiryDateTime = Date.ParseExact(strExpiryDateTime, "dd'/'MM'/'yyyy HH:mm:ss", CultureInfo.InvariantCulture)
                        Else
                            ' Text that fits neither pattern makes ParseExact throw, and the Catch
                            ' turns that into a failed response carrying the exception message.
                            dtExpiryDateTime = Date.ParseExact(strExpiryDateTime, "dd-MM-yyyy HH:mm:ss", CultureInfo.InvariantCulture)
                        End If
                    End If
                End If
            End If

            'If its empty or session expired then get new T Token
            If (String.IsNullOrEmpty(strAppToken) Or (dtExpiryDateTime < DateTime.Now)) Then
                TxnResp = Await GalreRenUtility.GetTPToken(UID, Pwd)

                If TxnResp.IsSuccess Then
                    strAppToken = TxnResp.AT
                    ' The expiry is set here to fourteen minutes after receipt rather than taken
                    ' from the portal reply. A token fetched at 10:00:00 is stored as valid until
                    ' 10:14:00, and the first call after that fetches a new one.
                    dtExpiryDateTime = DateTime.Now.AddMinutes(14)

                    If TempAssesseeNo > 0 Then
                        ' Written in the dash form that the parse above reads back. Apostrophes in
                        ' the token are doubled so the token stays a single SQL string literal.
                        Dim strSqlT1 As String = "Update TDS_AssesseeInfo Set TToken = '" & Replace(strAppToken, "'", "''") & "', TVTo = '" & dtExpiryDateTime.ToString("dd-MM-yyyy HH:mm:ss") & "' Where AssesseeNo = " & TempAssesseeNo.ToString
                        RunSql(strSqlT1)
                    End If

                ElseIf TxnResp.TxnOutcome = "Session already active" Then
                    ' Disconnects the other session using the TAN and password currently shown on
                    ' frmAssesseeIndex, not UID and Pwd, and passes on the first reply's
                    ' TxnResponse. The disconnect reply replaces TxnResp, so its success decides
                    ' what the caller receives.
                    TxnResp = Await GalreRenUtility.DisconnectUser(frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, TxnResp.TxnResponse)
                    If TxnResp.IsSuccess Then
                        strAppToken = TxnResp.AT
                        dtExpiryDateTime = DateTime.Now.AddMinutes(14)

                        If TempAssesseeNo > 0 Then
                            Dim strSqlT1 As String = "Update TDS_AssesseeInfo Set TToken = '" & Replace(strAppToken, "'", "''") & "', TVTo = '" & dtExpiryDateTime.ToString("dd-MM-yyyy HH:mm:ss") & "' Where AssesseeNo = " & TempAssesseeNo.ToString
                            RunSql(strSqlT1)
                        End If
                    End If

                Else
                    ' An empty outcome gets a generic message; otherwise the portal's own outcome
                    ' text is shown to the user.
                    If TxnResp.TxnOutcome = "" Then
                        ShowMessage("Unable to Fetch Details.")
                    Else
                        ShowMessage(TxnResp.TxnOutcome)
                    End If
                End If
            Else
                ' Reached with a stored token whose expiry has not passed, so the cached token is
                ' returned as a success without contacting the portal.
                If Not String.IsNullOrEmpty(strAppToken) And (dtExpiryDateTime > DateTime.Now) Then
                    TxnResp.IsSuccess = True
                    TxnResp.AT = strAppToken
                    TxnResp.TxnOutcome = "Success"
                End If
            End If
        Catch ex As Exception
            ' The response stays as far as it had been filled. For an exception during the read or
            ' the parse, that is a fresh response, so IsSuccess keeps its default.
            TxnResp.TxnOutcome = ex.Message()
        End Try

        Return TxnResp
    End Function

    ''' <summary>
    ''' Reports the separate TTToken/TTVTo pair for a deductor as a success only while it is
    ''' unexpired. It never calls the portal, and nothing here writes that pair. No Await occurs, so
    ''' the task is already complete when it is returned.
    ''' </summary>
    Public Async Function GetTPTTokenFromDB(TempAssesseeNo As Long) As Task(Of TPITTDSTools.TxnRespWT)
        Dim TxnResp As New TPITTDSTools.TxnRespWT

        Try
            Dim strAppToken As String = ""
            Dim dtExpiryDateTime As Date = DateTime.Now.AddMinutes(-10)

            If TempAssesseeNo > 0 Then
                Dim strSqlT As String = "Select TTToken,TTVTo From TDS_AssesseeInfo Where AssesseeNo =" & TempAssesseeNo.ToString
                Dim dt As DataTable = GetTable(strSqlT)
                If (dt.Rows.Count > 0) Then
                    strAppToken = IIf(IsDBNull(dt.Rows(0)("TTToken")), "", dt.Rows(0)("TTToken"))

                    Dim strExpiryDateTime As String = IIf(IsDBNull(dt.Rows(0)("TTVTo")), "", dt.Rows(0)("TTVTo"))
                    If Not String.IsNullOrEmpty(strExpiryDateTime) Then
                        If strExpiryDateTime.Contains("/") Then
                            'Date format was different earilier
                            dtExpiryDateTime = Date.ParseExact(strExpiryDateTime, "dd'/'MM'/'yyyy HH:mm:ss", CultureInfo.InvariantCulture)
                        Else
                            dtExpiryDateTime = Date.ParseExact(strExpiryDateTime, "dd-MM-yyyy HH:mm:ss", CultureInfo.InvariantCulture)
                        End If
                    End If
                End If
            End If

            ' A zero or negative deductor number, a missing row, an empty token or a passed expiry
            ' all end here as Failed with an empty AT.
            If (Not String.IsNullOrEmpty(strAppToken)) And (dtExpiryDateTime > DateTime.Now) Then
                TxnResp.AT = strAppToken
                TxnResp.IsSuccess = True
                TxnResp.TxnOutcome = "Success"
            Else
                TxnResp.AT = ""
                TxnResp.IsSuccess = False
                TxnResp.TxnOutcome = "Failed"
            End If
        Catch ex As Exception
            ' An unparseable TTVTo lands here. AT and IsSuccess keep their initial values, and
            ' only the outcome text changes.
            TxnResp.TxnOutcome = ex.Message()
        End Try

        Return TxnResp
    End Function

End Module
