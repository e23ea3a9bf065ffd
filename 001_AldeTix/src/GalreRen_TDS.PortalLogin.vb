' Declares enums for captcha kind, licence state, licence product and assessee status, plus an
' async routine that logs in through GalreRenUtility.TL and caches the returned token. On success
' the token and an expiry fourteen minutes ahead are written to TDS_AssesseeInfo for the given
' assessee. Failures become user-facing text in the returned response rather than thrown
' exceptions, with some of them also shown in a message.
Imports System
Imports System.ComponentModel.Container
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Security.AccessControl
Imports Microsoft.VisualBasic.ApplicationServices
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocIO
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports System.IO.Compression
Imports System.Net.Mail
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Firefox
Imports OpenQA.Selenium.Interactions
Imports OpenQA.Selenium.Support.UI
Imports TPITTDSTools


Partial Module GalreRen_TDS
    Public Enum CaptchaType As Integer
        Login = 0
        PanVer = 1
    End Enum

    ''' <summary>
    ''' The values are not contiguous, so code must compare against the named members rather than
    ''' assume a sequence.
    ''' </summary>
    Public Enum License_Type As Integer
        DEMO_ACTIVE = 1
        DEMO_EXPIRED = 2
        LIC_VERSION = 5

    End Enum

    Public Enum License_Product As Integer

        ETDS_STANDARD = 1
        ETDS_PROFESSIONAL = 2
        ETDS_CORPORATE = 5
        ' Named by the 15G supplement's licence check (006's frmForm15GSupplement, linked); no licence carries it.
        ETDS_UNLIMITED = 6
    End Enum
    ''' <summary>
    ''' Members are numbered from zero upward with no gaps.
    ''' </summary>
    Public Enum Status As Integer
        INDIVIDUAL = 0
        HUF = 1
        Firm = 2
        PROFESSIONAL_FIRM = 3
        UNREGISTERED_FIRM = 4
        AOP = 5
        AOP_TRUST = 6
        BOI = 7
        AJP = 8
        COOPERATIVE_SOCIETY = 9
        PUBLIC_COMPANY = 10
        PRIVATE_COMPANY = 11
        LOCAL_AUTHORITY = 12
    End Enum
    Public Async Function GetTPTToken(
    ByVal TempAssesseeNo As Long,
    ByVal LoginType As TPITTDSTools.LType,
    ByVal TUID As String,
    ByVal TPwd As String,
    ByVal CID As String,
    ByVal CText As String) As Task(Of TPITTDSTools.TxnRespWT)

        Dim _Response As New TPITTDSTools.TxnRespWT
        Dim TTToken As String = ""
        ' The default is already in the past, but it is only replaced and stored when the login
        ' succeeds.
        Dim TTVTo As DateTime = Date.Now.AddMinutes(-10)

        Try
            _Response = Await GalreRenUtility.TL(LoginType, TUID, TPwd, "", CID, CText)

            If _Response.IsSuccess Then
                TTToken = _Response.AT
                ' The token counts as valid for fourteen minutes; a login at 10:00:00 on 05-03
                ' stores an expiry of 05-03-yyyy 10:14:00 in the dd-MM-yyyy HH:mm:ss form.
                TTVTo = Date.Now.AddMinutes(14)

                ' A zero or negative assessee number returns the token without writing it to the
                ' database.
                If TempAssesseeNo > 0 Then
                    ' Single quotes in the token are doubled so it stays inside the SQL string
                    ' literal.
                    Dim msg As String =
                    "Update TDS_AssesseeInfo Set TTToken = '" & Replace(TTToken, "'", "''") &
                    "', TTVTo = '" & TTVTo.ToString("dd-MM-yyyy HH:mm:ss") &
                    "' Where AssesseeNo = " & TempAssesseeNo.ToString

                    Connect.RunSql(msg)
                End If
            Else
                ' An empty outcome shows a generic message, and a 403 outcome is reworded as an
                ' invalid captcha; any other outcome is returned unchanged with no message.
                If _Response.TxnOutcome = "" Then
                    ShowMessage("Unable to Fetch Details.")
                ElseIf _Response.TxnOutcome.Contains("403") Then
                    _Response.TxnOutcome = "Invalid Captcha. Please enter the correct captcha."
                    ShowMessage(_Response.TxnOutcome)
                End If
            End If

        Catch ex As Exception
            ' Exceptions are not shown here: text containing 403 maps to the captcha message, and
            ' anything else passes its own message back to the caller.
            If ex.Message.Contains("403") Then
                _Response.IsSuccess = False
                _Response.TxnOutcome = "Invalid Captcha. Please enter the correct captcha."
            Else
                _Response.IsSuccess = False
                _Response.TxnOutcome = ex.Message
            End If
        End Try

        Return _Response
    End Function
End Module
