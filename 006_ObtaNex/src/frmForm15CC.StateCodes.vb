' Adds to the frmForm15CC form a lookup that turns a two-digit code string into a "code-name"
' label, and a handler that copies the verified name into the declaration name box. The lookup
' keeps no state and depends only on its argument. The handler runs each time the pointer leaves
' the verified name box, so the declaration name holds whatever text was there at that moment.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Partial Public Class frmForm15CC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Matching compares whole strings exactly, so "1" or " 01" matches no case; listed codes run
    ''' from 01 through 37, plus 99. For example, "19" yields "19-Maharashtra". The value returned
    ''' is always a String, though the declared type is Object.
    ''' </summary>
    Public Function returnStatecode(ByVal statecode As String) As Object

        ' Starting empty means any unlisted code, including Nothing, returns an empty string
        ' rather than Nothing.
        Dim stateCodeVal As String = ""
        Select Case statecode
            Case "01"
                stateCodeVal = "01-Andaman and Nicobar islands"
            Case "02"
                stateCodeVal = "02-Andhra Pradesh"
            Case "03"
                stateCodeVal = "03-Arunachal Pradesh"
            Case "04"
                stateCodeVal = "04-Assam"
            Case "05"
                stateCodeVal = "05-Bihar"
            Case "06"
                stateCodeVal = "06-Chandigarh"
            Case "07"
                stateCodeVal = "07-Dadra Nagar and Haveli"
            Case "08"
                stateCodeVal = "08-Daman and Diu"
            Case "09"
                ' Some labels have a space after the hyphen and others do not, so callers
                ' comparing the returned text must match it character for character.
                stateCodeVal = "09- Delhi"
            Case "10"
                stateCodeVal = "10- Goa"
            Case "11"
                stateCodeVal = "11-Gujarat"
            Case "12"
                stateCodeVal = "12- Haryana"
            Case "13"
                stateCodeVal = "13- Himachal Pradesh"
            Case "14"
                stateCodeVal = "14-Jammu and Kashmir"
            Case "15"
                stateCodeVal = "15- Karnataka"
            Case "16"
                stateCodeVal = "16- Kerala"
            Case "17"
                stateCodeVal = "17- Lakshadweep"
            Case "18"
                stateCodeVal = "18-Madhya Pradesh"
            Case "19"
                stateCodeVal = "19-Maharashtra"
            Case "20"
                stateCodeVal = "20-Manipur"
            Case "21"
                stateCodeVal = "21-meghalaya"
            Case "22"
                stateCodeVal = "22-Mizoram"
            Case "23"
                stateCodeVal = "23-Nagaland"
            Case "24"
                stateCodeVal = "24- Orissa"
            Case "25"
                stateCodeVal = "25- Pondicherry"
            Case "26"
                stateCodeVal = "26- Punjab"
            Case "27"
                stateCodeVal = "27-Rajasthan"
            Case "28"
                stateCodeVal = "28- Sikkim"
            Case "29"
                stateCodeVal = "29-Tamil Nadu"
            Case "30"
                stateCodeVal = "30- Tripura"
            Case "31"
                stateCodeVal = "31-Uttar Pradesh"
            Case "32"
                stateCodeVal = "32- West Bengal"
            Case "33"
                stateCodeVal = "33- Chattisgarh"
            Case "34"
                stateCodeVal = "34- Uttaranchal"
            Case "35"
                stateCodeVal = "35- Jharkhand"
            Case "36"
                stateCodeVal = "36- Telangana"
            Case "37"
                stateCodeVal = "37- Ladakh"
            Case "99"
                stateCodeVal = "99- Foreign"
        End Select
        Return stateCodeVal
    End Function
    Public Function FullCountryName() As Object

    End Function
    Private Sub txtVerifiedName_MouseLeave(sender As Object, e As EventArgs) Handles txtVerifiedName.MouseLeave
        ' Text typed without the pointer leaving this box is not copied until the next MouseLeave.
        txtDeclarationName.Text = txtVerifiedName.Text
    End Sub
End Class
