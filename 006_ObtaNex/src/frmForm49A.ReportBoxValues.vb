' Fills numbered report boxes one character each from a form value, after stripping any slashes.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports ObtaNex.ReportSettings


Partial Friend Class frmForm49A
    Inherits System.Windows.Forms.Form

    Public Sub putValues(ByVal CrReport As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal FormText As String, ByVal EndIndex As Integer, ByVal CrText As String, ByVal StartIndex As Integer)
        'To remove any / from numbers
        FormText = FormText.Replace("/", "")

        Dim cnt As Integer = 0

        For k As Integer = StartIndex To EndIndex
            ' With StartIndex 3, EndIndex 5 and text "12", CrText3 gets "1", CrText4 gets "2", and
            ' CrText5 is skipped once cnt reaches the text length.
            If cnt < FormText.Length Then Report.SetCrText(CrReport, CrText + k.ToString(), FormText.Substring(cnt, 1))
            cnt = cnt + 1
        Next
    End Sub

End Class
