' Asks a registration web service whether the free registration period has run out.
' FreeRegDateExperied sends a GET query built from the mobile number, email, site key, machine
' name and the count from NoOfAssessee, then parses the JSON reply. It stores the encrypted first
' registration date as an application setting and reports expiry past 300 days.
Imports PELVINORLicense.LicenseKey
Imports MySql.Data.MySqlClient
Imports System.Environment
Imports RestSharp
Imports RestSharp.Extensions.MonoHttp
Imports Newtonsoft.Json
Imports System.Data.OleDb
Public Class clsFreeRegDate
    Public Function FreeRegDateExperied(ByVal strMob As String, ByVal streMail As String) As Boolean
        FreeRegDateExperied = False
        Dim url As String = "https://products.vendor.example/api/ProductRegistration?ProductCode=ETDSSTND&RegisteredEmailID=" & System.Web.HttpUtility.UrlEncode(streMail) & "&RegisteredMobileNo=" & strMob & "&SiteKey=" & System.Web.HttpUtility.UrlEncode(CISPLLicense.LicenseKey.GetServerBoundSiteKey()) & "&PCName=" & System.Web.HttpUtility.UrlEncode(Environment.MachineName) & "&NoOfAssessee=" & NoOfAssessee().ToString
        Dim client As New RestClient
        Dim request As New RestRequest
        Dim response As New RestResponse
        client.BaseUrl = New Uri(url)
        request.Method = Method.GET
        response = client.Execute(request)
        Dim jsonString As String = response.Content
        ' The first pass turns the body into an object, and the second pass reads that object's
        ' text as a dictionary of fields.
        Dim jObj = JsonConvert.DeserializeObject(jsonString)
        Dim values = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(jObj)
        Dim RegistrationDate As String = ""
        If IsDate(values("FirstRegistrationDate").ToString()) = True Then
            RegistrationDate = Format(CDate(values("FirstRegistrationDate").ToString()), "dd/MM/yyyy")
            If IsDate(RegistrationDate) = True Then
                AddUpdateApplicationSetting("RegisteredDate", EncryptString(RegistrationDate))
            End If
        End If
        ' Val reads the leading number, so a day count of 301 means expiry while 300 does not.
        If Val(values("NoOfDaysAsOnCurrentDate").ToString()) > 300 Then
            FreeRegDateExperied = True
            ShowErrorMessage("Software free version activated from " & RegistrationDate & ". Now it has been expired, please contact to TaxPro Support 0100-5550100")
        End If
    End Function
    Private Function NoOfAssessee() As Int64
        NoOfAssessee = 0
        On Error Resume Next
        Dim str As String = "select count(AssesseeNo) from TDS_AssesseeInfo where TAN<>''"
        ' If an error occurs or the connection is not open, the count stays 0, and the
        ' registration query is still sent with that value.
        If cnTPTDS.State = ConnectionState.Open Then
            NoOfAssessee = Getsqlvalue(str, Nothing)
        End If
    End Function
End Class
