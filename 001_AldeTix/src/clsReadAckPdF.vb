' Reads the first page of a PDF acknowledgement as text and returns filing details in a seven-slot
' string array. ImportFile picks one of two layouts. If the text contains "RRR Number", it scans
' line by line for labelled lines. Otherwise it cuts the text between fixed label pairs with
' GetpdfText. Both paths fill the same locals, which are trimmed into fixed positions, and fields
' a layout does not find come back empty.
Imports iTextSharp.text.pdf
Imports iTextSharp.text.pdf.parser

Public Class clsReadAckPdF

    ''' <summary>
    ''' Result by index: 0 acknowledgement number, 1 RRR number, 2 form type, 3 year, 4 quarter, 5
    ''' filing type, 6 filing date; 1, 4 and 5 are filled only by the RRR layout.
    ''' </summary>
    Public Function ImportFile(strFname As String) As String()

        ' A failing statement, such as an index past the end of an array, is skipped, and the
        ' affected field keeps its earlier value.
        On Error Resume Next

        Dim pdfRdr = UglyToad.PdfPig.PdfDocument.Open(strFname)

        Dim outputText As String = ""
        ' PdfPig numbers pages from 1, so only the first page is read.
        outputText += (UglyToad.PdfPig.DocumentLayoutAnalysis.TextExtractor.ContentOrderTextExtractor.GetText(pdfRdr.GetPage(1)))  'Page Number
        Dim PdfText As String = outputText.ToString

        Dim arrLines As String() = System.Text.RegularExpressions.Regex.Split(PdfText, "\n")  'Grab whole text

        Dim lineCount As Short = 0 : Dim strAckNo As String = "" : Dim strRRRNo As String = "" : Dim StrFormType As String = "" : Dim StrAssesYear As String = "" : Dim strQtr As String = "" : Dim StrFilingType As String = "" : Dim strFilingDate As String

        If PdfText.Contains("RRR Number") Then
            For index = 0 To arrLines.Length - 1
                If arrLines(index).Contains("e-Filing Acknowledgement") Then
                    ' lineCount rises once per pass, so it equals index and lineCount + 1 is the
                    ' line after the heading; its first two space-separated words are taken as
                    ' number and date.
                    Dim strAckArr = arrLines(lineCount + 1).Replace(ChrW(13), "").Replace(ChrW(10), "")
                    strAckNo = strAckArr.Split(" ")(0)
                    strFilingDate = strAckArr.Split(" ")(1)
                    If IsDate(strFilingDate) Then strFilingDate = Format(CDate(strFilingDate), "dd/MM/yyyy")
                End If

                If arrLines(index).Contains("RRR Number") Then
                    strRRRNo = arrLines(lineCount + 1).Replace(ChrW(13), "").Replace(ChrW(10), "")
                End If

                If arrLines(index).Contains("Form No.") Then
                    ' Label text, colons, periods and line breaks are stripped, leaving the value
                    ' that followed the label.
                    StrFormType = arrLines(index).Replace("Form No", "").Replace(":", "").Replace(".", "").Replace(ChrW(13), "").Replace(ChrW(10), "")
                End If

                If arrLines(index).Contains("Tax Year :") Then
                    StrAssesYear = arrLines(index).Replace("Tax Year", "").Replace(":", "").Replace(ChrW(13), "").Replace(ChrW(10), "")
                End If
                If arrLines(index).Contains("Quarter :") Then
                    strQtr = arrLines(index).Replace("Quarter", "").Replace(":", "").Replace(ChrW(13), "").Replace(ChrW(10), "")
                End If
                If arrLines(index).Contains("Filing Type :") Then
                    StrFilingType = arrLines(index).Replace("Filing Type", "").Replace(":", "").Replace(ChrW(13), "").Replace(ChrW(10), "")
                End If

                lineCount += 1
            Next
        Else
            Dim DelimStart As String = "Form No." : Dim DelimEnd As String = "Assessment Year"
            StrFormType = GetpdfText(DelimStart, DelimEnd, PdfText).Replace(ChrW(13), "").Replace(ChrW(10), "")
            StrFormType = "Form " & Trim(StrFormType)
            DelimStart = "Assessment Year" : DelimEnd = "e-Filing Acknowledgement"
            StrAssesYear = Trim(GetpdfText(DelimStart, DelimEnd, PdfText).Replace(ChrW(13), "").Replace(ChrW(10), ""))
            ' Keeps the first four characters and prefixes the year before, so "2023-24" becomes
            ' "2022-2023".
            If StrAssesYear.Length > 4 Then
                StrAssesYear = Left(StrAssesYear, 4)
                StrAssesYear = (Val(StrAssesYear) - 1).ToString & "-" & StrAssesYear.ToString
            End If

            DelimStart = "e-Filing Acknowledgement" : DelimEnd = "Date of e-Filing"
            strAckNo = Trim(GetpdfText(DelimStart, DelimEnd, PdfText).replace("Number", "").Replace(ChrW(13), "").Replace(ChrW(10), ""))

            DelimStart = "Date of e-Filing" : DelimEnd = "For and on behalf of,"
            strFilingDate = Trim(GetpdfText(DelimStart, DelimEnd, PdfText).Replace(ChrW(13), "").Replace(ChrW(10), ""))
            If IsDate(strFilingDate) Then strFilingDate = Format(CDate(strFilingDate), "dd/MM/yyyy")
        End If

        ' Declares seven elements, indices 0 to 6.
        Dim AckDetArr(6) As String
        AckDetArr(0) = Trim(strAckNo)
        AckDetArr(1) = Trim(strRRRNo)
        AckDetArr(2) = Trim(StrFormType) : AckDetArr(3) = Trim(StrAssesYear) : AckDetArr(4) = Trim(strQtr) : AckDetArr(5) = Trim(StrFilingType)
        AckDetArr(6) = Trim(strFilingDate)
        ImportFile = AckDetArr
    End Function

    Private Function GetpdfText(ByVal sDelimStart As String, ByVal sDelimEnd As String, ByVal sSource As String)
        On Error Resume Next
        Dim nDelimStart As Integer
        nDelimStart = sSource.IndexOf(sDelimStart)
        Dim nDelimEnd As Integer
        nDelimEnd = sSource.IndexOf(sDelimEnd)
        ' If either label is absent, an empty string is returned.
        If (nDelimStart > -1) AndAlso (nDelimEnd > -1) Then
            Dim sResult As String
            ' IndexOf is zero-based but Mid is one-based, hence the +1; in "Form
            ' No.ITR-1Assessment Year" start is 0 and end 13, so Mid(s, 9, 5) gives "ITR-1".
            sResult = Mid(sSource, (nDelimStart + sDelimStart.Length) + 1, nDelimEnd - nDelimStart - sDelimStart.Length)
            GetpdfText = sResult
        Else
            GetpdfText = ""
        End If
    End Function

End Class
