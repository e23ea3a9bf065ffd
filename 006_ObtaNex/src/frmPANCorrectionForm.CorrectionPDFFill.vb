' Fills in a blank correction form by drawing the user's entries over a template PDF, then opens
' the result. PopulatePANCorrectionPDF copies page 1 of the template from the Reports folder as a
' background. It then writes every form field at fixed page coordinates through one content
' stream, and places the shared img image wherever a check box or option is set. Names and address
' lines are drawn one character at a time so each character gets its own position, and longer
' names wrap onto further rows. The finished file goes to a per-machine Temp folder and is handed
' to Explorer.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.xml
Partial Public Class frmPANCorrectionForm
    Inherits System.Windows.Forms.Form

#Region "Populate PAN Correction PDF"
    ''' <summary>
    ''' The method reads only the form's controls and the img field, so its only effects are the
    ''' output file and the Explorer window. All coordinates below are PDF points measured from the
    ''' bottom-left corner of the page.
    ''' </summary>
    Private Sub PopulatePANCorrectionPDF()
        '****************************************************************
        ' PURPOSE: To populate PAN Correction PDF
        ' PARAMETERS: None
        ' RETURNS: None
        '****************************************************************
        If Not Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1") Then
            ' The folder name joins the machine name with "-1", so each machine that runs the
            ' application from the same folder writes to its own Temp subfolder.
            Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
        End If

        Dim strPDFPath As String
        ' The reader stays open until the very end, because the imported page takes its data from
        ' this reader until the document is closed.
        Dim objPDFReader As PdfReader
        Dim objHeaderSize As Rectangle
        Dim objDoc As Document
        Dim objFile As IO.FileStream
        Dim objPDFWriter As iTextSharp.text.pdf.PdfWriter
        Dim objFont As iTextSharp.text.pdf.BaseFont
        Dim objPDFContent As iTextSharp.text.pdf.PdfContentByte
        Dim strText As String
        Dim objPDFImportedPage As iTextSharp.text.pdf.PdfImportedPage
        Dim intLeft As Integer
        Dim i As Integer
        ' The template is read from the Reports folder next to the executable. If it cannot be
        ' read, the PdfReader constructor throws before On Error Resume Next is active, so the
        ' exception leaves this method.
        strPDFPath = Application.StartupPath & "\Reports\" & "PAN CR.pdf"
        Dim OutputPathCR As String = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1" & "\PAN CRF.pdf"
        ' Any earlier output is removed first. If a viewer still holds that file open, the delete
        ' throws, and no error handling is in place yet to stop it.
        If File.Exists(OutputPathCR) Then
            My.Computer.FileSystem.DeleteFile(OutputPathCR)
        End If
        objPDFReader = New PdfReader(strPDFPath)
        ' The new document takes the size of page 1, rotation included, so the fixed coordinates
        ' below match the template page they are drawn over.
        objHeaderSize = objPDFReader.GetPageSizeWithRotation(1)
        objDoc = New Document(objHeaderSize)
        objFile = New FileStream(OutputPathCR, FileMode.Create, FileAccess.Write)
        ' The writer binds the document to the output stream, and the document is opened before
        ' any content or imported page is added.
        objPDFWriter = PdfWriter.GetInstance(objDoc, objFile)
        objDoc.Open()
        ' Helvetica Bold in the CP1252 encoding is not embedded (third argument False). Every text
        ' field below uses this one font object.
        objFont = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, False)
        ' All text and images go onto this direct content layer, which is drawn above the imported
        ' template.
        objPDFContent = objPDFWriter.DirectContent

        ' Only page 1 of the template is imported, stamped at the origin. The output is therefore
        ' a single page with the blank form as its background.
        objPDFImportedPage = objPDFWriter.GetImportedPage(objPDFReader, 1)
        objPDFContent.AddTemplate(objPDFImportedPage, 0, 0)
        ' From here to the end, any runtime error skips to the next statement. One failing
        ' statement therefore does not stop the document from being closed and opened.
        On Error Resume Next
        objPDFContent.SetColorFill(BaseColor.BLACK)
        objPDFContent.SetFontAndSize(objFont, 7)
        ' One text block stays open until EndText at the end, and every text-drawing call below is
        ' made inside it.
        objPDFContent.BeginText()

        objPDFContent.SetFontAndSize(objFont, 9)
        strText = txtPAN.Text.ToUpper
        ' The 8.5-point character spacing spreads the PAN characters apart. The setting carries
        ' over to all later text, which is why later fields set their own spacing before drawing.
        objPDFContent.SetCharacterSpacing(8.5)
        ' ShowTextAligned treats Element.ALIGN_JUSTIFIED like left alignment, so x is where the
        ' text starts. This holds for every call below that passes it.
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 228, 748, 0)

        objPDFContent.SetFontAndSize(objFont, 22.5)
        objPDFContent.SetFontAndSize(objFont, 18)
        ' Each image placement sets img's absolute position and then adds it. The same image
        ' object is reused, so its position must be set immediately before every AddImage.
        If chk1.Checked = True Then
            img.SetAbsolutePosition(35, 690)
            objPDFContent.AddImage(img)
        End If

        'Prefix
        If chkPrefix1.Checked = True Then
            img.SetAbsolutePosition(195, 673)
            objPDFContent.AddImage(img)
        End If
        If chkPrefix2.Checked = True Then
            img.SetAbsolutePosition(245, 673)
            objPDFContent.AddImage(img)
        End If
        If chkPrefix3.Checked = True Then
            img.SetAbsolutePosition(290, 673)
            objPDFContent.AddImage(img)
        End If
        If chkPrefix4.Checked = True Then
            img.SetAbsolutePosition(350, 673)
            objPDFContent.AddImage(img)
        End If

        ' The layout depends on which name parts exist. With no first and no middle name, the last
        ' name alone may wrap over up to three rows of 25 at y 650, 637 and 624. Otherwise the
        ' last, first and middle names each get one row of 25 at y 653, 639 and 626. The test uses
        ' And, so both first and middle must be empty.
        If txtFirstName.Text = "" And txtMiddleName.Text = "" Then
            ' A last name over 50 characters gives three rows: characters 1-25, 26-50 and 51-75.
            ' Anything past the 75th character is not drawn.
            If Me.txtLastName.Text.Length > 50 Then
                intLeft = 145
                ' Each character is drawn on its own. Mid returns an empty string once i passes
                ' the length of the text, so a short name leaves the remaining positions without a
                ' character.
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    strText = Mid(Microsoft.VisualBasic.Left(Me.txtLastName.Text.ToUpper, 25), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 650, 0)

                    ' Because intLeft is an Integer, each sum is rounded to even. From 145 the
                    ' first step gives 157.5, stored as 158. Every later value is even, so x +
                    ' 12.5 rounds to x + 12. The positions run 145, 158, 170, 182, 194. The extra
                    ' 2 after character 5 makes the next one 196 + 12.5 = 208.5, stored as 208.
                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
                ' Each row restarts at x 145, so all rows line up in the same columns.
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    ' Mid(text, 26) drops the first 25 characters, and the loop reads at most 25
                    ' more, so this row shows characters 26-50.
                    strText = Mid(Mid(Me.txtLastName.Text.ToUpper, 26), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 637, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    ' Starting at character 51 and stopping after 25 positions covers characters
                    ' 51-75.
                    strText = Mid(Mid(Me.txtLastName.Text.ToUpper, 51), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 624, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
            ElseIf Me.txtLastName.Text.Length > 25 Then
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    strText = Mid(Microsoft.VisualBasic.Left(Me.txtLastName.Text.ToUpper, 25), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 650, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    strText = Mid(Mid(Me.txtLastName.Text.ToUpper, 26), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 637, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
            Else
                ' A last name of 25 characters or fewer fits the single row at y 650.
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    strText = Mid(Microsoft.VisualBasic.Left(Me.txtLastName.Text.ToUpper, 25), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 650, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
            End If
        Else
            ' When a first or middle name is present, the last name sits slightly higher, at y
            ' 653. It is cut to 25 characters with no wrap.
            intLeft = 145
            For i = 1 To 25
                objPDFContent.SetFontAndSize(objFont, 9)
                objPDFContent.SetCharacterSpacing(0)
                strText = Mid(Microsoft.VisualBasic.Left(Me.txtLastName.Text.ToUpper, 25), i, 1)
                objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 653, 0)

                If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                    intLeft = intLeft + 2
                    intLeft = intLeft + 12.5
                Else
                    intLeft = intLeft + 12.5
                End If
            Next
            intLeft = 145
            For i = 1 To 25
                objPDFContent.SetFontAndSize(objFont, 9)
                objPDFContent.SetCharacterSpacing(0)
                ' The first name row is at y 639, and characters after the 25th are dropped.
                strText = Mid(Microsoft.VisualBasic.Left(Me.txtFirstName.Text.ToUpper, 25), i, 1)
                objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 639, 0)

                If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                    intLeft = intLeft + 2
                    intLeft = intLeft + 12.5
                Else
                    intLeft = intLeft + 12.5
                End If
            Next
            intLeft = 145
            For i = 1 To 25
                objPDFContent.SetFontAndSize(objFont, 9)
                objPDFContent.SetCharacterSpacing(0)
                ' The middle name row is at y 626, also cut to 25 characters.
                strText = Mid(Microsoft.VisualBasic.Left(Me.txtMiddleName.Text.ToUpper, 25), i, 1)
                objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 626, 0)

                If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                    intLeft = intLeft + 2
                    intLeft = intLeft + 12.5
                Else
                    intLeft = intLeft + 12.5
                End If
            Next
        End If

        ' The name from txtCardName uses 37 positions per row, starting at x 48. Over 37
        ' characters, a second row at y 590 takes characters 38-74, and anything after the 74th is
        ' not drawn. Mid with i at most 37 reads only the first 37 characters of the full text, so
        ' no Left call is needed.
        If Me.txtCardName.Text.Length > 37 Then
            intLeft = 48
            For i = 1 To 37
                objPDFContent.SetFontAndSize(objFont, 9)
                objPDFContent.SetCharacterSpacing(0)
                strText = Mid(Me.txtCardName.Text.ToUpper, i, 1)
                objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 602, 0)

                ' The listed indexes get a 13.5 step and the rest 12.5, again rounded to even by
                ' the Integer. This gives 48, 60, 74, 86, 100: 48 + 12.5 = 60.5 is stored as 60,
                ' and 60 + 13.5 = 73.5 is stored as 74.
                Select Case i
                    Case 2, 4, 6, 8, 10, 15, 18, 19, 21, 23, 29, 31, 33, 36
                        intLeft = intLeft + 13.5
                    Case Else
                        intLeft = intLeft + 12.5
                End Select
            Next
            intLeft = 48
            For i = 1 To 37
                objPDFContent.SetFontAndSize(objFont, 9)
                objPDFContent.SetCharacterSpacing(0)
                strText = Mid(Mid(Me.txtCardName.Text.ToUpper, 38), i, 1)
                objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 590, 0)

                Select Case i
                    Case 2, 4, 6, 8, 10, 15, 18, 19, 21, 23, 29, 31, 33, 36
                        intLeft = intLeft + 13.5
                    Case Else
                        intLeft = intLeft + 12.5
                End Select
            Next
        Else
            ' Text of up to 37 characters uses only the row at y 602.
            intLeft = 48
            For i = 1 To 37
                objPDFContent.SetFontAndSize(objFont, 9)
                objPDFContent.SetCharacterSpacing(0)
                strText = Mid(Me.txtCardName.Text.ToUpper, i, 1)
                objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 602, 0)

                Select Case i
                    Case 2, 4, 6, 8, 10, 15, 18, 19, 21, 23, 29, 31, 33, 36
                        intLeft = intLeft + 13.5
                    Case Else
                        intLeft = intLeft + 12.5
                End Select
            Next
        End If


        objPDFContent.SetFontAndSize(objFont, 22.5)
        objPDFContent.SetFontAndSize(objFont, 18)
        If chk2.Checked = True Then
            img.SetAbsolutePosition(35, 573)
            objPDFContent.AddImage(img)
        End If

        ' The father's name follows the same layout as the applicant's name, lower on the page. A
        ' last name alone wraps at y 548, 535 and 522; otherwise the last, first and middle rows
        ' sit at y 551, 538 and 525.
        If txtFatherFirstName.Text = "" And txtFatherMiddleName.Text = "" Then
            If Me.txtFatherLastName.Text.Length > 50 Then
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    strText = Mid(Microsoft.VisualBasic.Left(Me.txtFatherLastName.Text.ToUpper, 25), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 548, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    ' Mid(…, 26, 25) caps the substring at 25 characters. That gives the same row
                    ' as Mid(…, 26) would here, since the loop reads at most 25 characters anyway.
                    strText = Mid(Mid(Me.txtFatherLastName.Text.ToUpper, 26, 25), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 535, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    strText = Mid(Mid(Me.txtFatherLastName.Text.ToUpper, 51), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 522, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
            ElseIf Me.txtFatherLastName.Text.Length > 25 Then
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    strText = Mid(Microsoft.VisualBasic.Left(Me.txtFatherLastName.Text.ToUpper, 25), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 548, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    strText = Mid(Mid(Me.txtFatherLastName.Text.ToUpper, 26, 25), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 535, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
            Else
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    strText = Mid(Microsoft.VisualBasic.Left(Me.txtFatherLastName.Text.ToUpper, 25), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 548, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
            End If
        Else
            intLeft = 145
            For i = 1 To 25
                objPDFContent.SetFontAndSize(objFont, 9)
                objPDFContent.SetCharacterSpacing(0)
                strText = Mid(Microsoft.VisualBasic.Left(Me.txtFatherLastName.Text.ToUpper, 25), i, 1)
                objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 551, 0)

                If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                    intLeft = intLeft + 2
                    intLeft = intLeft + 12.5
                Else
                    intLeft = intLeft + 12.5
                End If
            Next
            intLeft = 145
            For i = 1 To 25
                objPDFContent.SetFontAndSize(objFont, 9)
                objPDFContent.SetCharacterSpacing(0)
                strText = Mid(Microsoft.VisualBasic.Left(Me.txtFatherFirstName.Text.ToUpper, 25), i, 1)
                objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 538, 0)

                If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                    intLeft = intLeft + 2
                    intLeft = intLeft + 12.5
                Else
                    intLeft = intLeft + 12.5
                End If
            Next
            intLeft = 145
            For i = 1 To 25
                objPDFContent.SetFontAndSize(objFont, 9)
                objPDFContent.SetCharacterSpacing(0)
                strText = Mid(Microsoft.VisualBasic.Left(Me.txtFatherMiddleName.Text.ToUpper, 25), i, 1)
                objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 525, 0)

                If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                    intLeft = intLeft + 2
                    intLeft = intLeft + 12.5
                Else
                    intLeft = intLeft + 12.5
                End If
            Next
        End If

        ' The mother's name repeats the same layout. A last name alone uses y 498, 485 and 472;
        ' otherwise the last, first and middle rows sit at y 503, 490 and 478.
        If txtMotherFirstName.Text = "" And txtMotherMiddleName.Text = "" Then
            If Me.txtMotherLastName.Text.Length > 50 Then
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    strText = Mid(Microsoft.VisualBasic.Left(Me.txtMotherLastName.Text.ToUpper, 25), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 498, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    strText = Mid(Mid(Me.txtMotherLastName.Text.ToUpper, 26), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 485, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    strText = Mid(Mid(Me.txtMotherLastName.Text.ToUpper, 51), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 472, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
            ElseIf Me.txtMotherLastName.Text.Length > 25 Then
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    strText = Mid(Microsoft.VisualBasic.Left(Me.txtMotherLastName.Text.ToUpper, 25), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 498, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    strText = Mid(Mid(Me.txtMotherLastName.Text.ToUpper, 26), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 485, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
            Else
                intLeft = 145
                For i = 1 To 25
                    objPDFContent.SetFontAndSize(objFont, 9)
                    objPDFContent.SetCharacterSpacing(0)
                    strText = Mid(Microsoft.VisualBasic.Left(Me.txtMotherLastName.Text.ToUpper, 25), i, 1)
                    objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 498, 0)

                    If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                        intLeft = intLeft + 2
                        intLeft = intLeft + 12.5
                    Else
                        intLeft = intLeft + 12.5
                    End If
                Next
            End If
        Else
            intLeft = 145
            For i = 1 To 25
                objPDFContent.SetFontAndSize(objFont, 9)
                objPDFContent.SetCharacterSpacing(0)
                strText = Mid(Microsoft.VisualBasic.Left(Me.txtMotherLastName.Text.ToUpper, 25), i, 1)
                objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 503, 0)

                If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                    intLeft = intLeft + 2
                    intLeft = intLeft + 12.5
                Else
                    intLeft = intLeft + 12.5
                End If
            Next
            intLeft = 145
            For i = 1 To 25
                objPDFContent.SetFontAndSize(objFont, 9)
                objPDFContent.SetCharacterSpacing(0)
                strText = Mid(Microsoft.VisualBasic.Left(Me.txtMotherFirstName.Text.ToUpper, 25), i, 1)
                objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 490, 0)

                If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                    intLeft = intLeft + 2
                    intLeft = intLeft + 12.5
                Else
                    intLeft = intLeft + 12.5
                End If
            Next
            intLeft = 145
            For i = 1 To 25
                objPDFContent.SetFontAndSize(objFont, 9)
                objPDFContent.SetCharacterSpacing(0)
                strText = Mid(Microsoft.VisualBasic.Left(Me.txtMotherMiddleName.Text.ToUpper, 25), i, 1)
                objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 478, 0)

                If i = 5 Or i = 8 Or i = 11 Or i = 15 Or i = 17 Or i = 19 Or i = 21 Or i = 23 Then
                    intLeft = intLeft + 2
                    intLeft = intLeft + 12.5
                Else
                    intLeft = intLeft + 12.5
                End If
            Next
        End If

        objPDFContent.SetFontAndSize(objFont, 22.5)
        objPDFContent.SetFontAndSize(objFont, 18)
        ' These two options mark positions on the same row at y 452. Both images are drawn if both
        ' boxes are checked.
        If chkFatherName.Checked = True Then
            img.SetAbsolutePosition(319, 452)
            objPDFContent.AddImage(img)
        End If
        If chkMotherName.Checked = True Then
            img.SetAbsolutePosition(395, 452)
            objPDFContent.AddImage(img)
        End If

        If chk3.Checked = True Then
            img.SetAbsolutePosition(35, 438)
            objPDFContent.AddImage(img)
        End If
        'dob
        objPDFContent.SetFontAndSize(objFont, 9)
        ' The date of birth is read from the masked text by position: characters 1-2, 4-5 and 7
        ' onward, skipping the separators at positions 3 and 6. Each part is drawn at its own x
        ' with 6-point spacing. No date check is made here, so whatever the mask holds is printed
        ' as it is.
        strText = Microsoft.VisualBasic.Left(Me.mskDOB.Text, 2)
        objPDFContent.SetCharacterSpacing(6)
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 82, 418, 0)

        objPDFContent.SetFontAndSize(objFont, 9)
        strText = Mid(Me.mskDOB.Text, 4, 2)
        objPDFContent.SetCharacterSpacing(6)
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 118, 418, 0)

        objPDFContent.SetFontAndSize(objFont, 9)
        strText = Mid(Me.mskDOB.Text, 7)
        objPDFContent.SetCharacterSpacing(6)
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 152, 418, 0)

        objPDFContent.SetFontAndSize(objFont, 22.5)
        objPDFContent.SetFontAndSize(objFont, 18)
        If chk4.Checked = True Then
            img.SetAbsolutePosition(35, 405)
            objPDFContent.AddImage(img)
        End If
        ' Each of these options is tested on its own, so the code draws a mark for every one that
        ' is checked.
        If chkSexMale.Checked = True Then
            img.SetAbsolutePosition(232, 405)
            objPDFContent.AddImage(img)
        End If
        If chkSexFemale.Checked = True Then
            img.SetAbsolutePosition(285, 405)
            objPDFContent.AddImage(img)
        End If
        If chkTransgender.Checked = True Then
            img.SetAbsolutePosition(352, 405)
            objPDFContent.AddImage(img)
        End If
        If chk5.Checked = True Then
            img.SetAbsolutePosition(35, 390)
            objPDFContent.AddImage(img)
        End If

        If chk6.Checked = True Then
            img.SetAbsolutePosition(35, 377)
            objPDFContent.AddImage(img)
        End If

        If chk7.Checked = True Then
            img.SetAbsolutePosition(35, 365)
            objPDFContent.AddImage(img)
        End If

        ' The two communication-address options mark spots on the y 365 row, which they share with
        ' chk7's mark at x 35.
        If optCommAddr1.Checked = True Then
            img.SetAbsolutePosition(258, 365)
            objPDFContent.AddImage(img)
        End If
        If optCommAddr2.Checked = True Then
            img.SetAbsolutePosition(315, 365)
            objPDFContent.AddImage(img)
        End If

        ' Each address line takes up to 25 characters from x 221 with a 12.6-point step. Since
        ' intLeft is an Integer, 221 + 12.6 = 233.6 is stored as 234, and every later step is 13:
        ' 234, 247, 260 and so on.
        intLeft = 221

        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(0)
        For i = 1 To 25
            ' Characters past the 25th are not drawn, and shorter text leaves the later positions
            ' empty.
            strText = Mid(Me.txtOffName.Text.ToUpper, i, 1)
            objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 350, 0)
            intLeft = intLeft + 12.6
        Next


        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(0)
        intLeft = 221
        For i = 1 To 25
            strText = Mid(Me.txtOffFlat.Text.ToUpper, i, 1)
            objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 335, 0)
            intLeft = intLeft + 12.6
        Next


        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(0)
        intLeft = 221
        For i = 1 To 25
            strText = Mid(Me.txtOffPremises.Text.ToUpper, i, 1)
            objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 320, 0)
            intLeft = intLeft + 12.6
        Next




        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(0)
        intLeft = 221
        For i = 1 To 25
            strText = Mid(Me.txtRoad.Text.ToUpper, i, 1)
            objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 307, 0)
            intLeft = intLeft + 12.6
        Next


        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(0)
        intLeft = 221
        For i = 1 To 25
            strText = Mid(Me.txtOffTaluka.Text.ToUpper, i, 1)
            objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 295, 0)
            intLeft = intLeft + 12.6
        Next

        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(0)
        intLeft = 221
        For i = 1 To 25
            strText = Mid(Me.txtOffDist.Text.ToUpper, i, 1)
            objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, intLeft, 280, 0)
            intLeft = intLeft + 12.6
        Next

        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(0)
        ' State, PIN and country share the row at y 260, and none of them is split or truncated.
        ' Only the PIN uses 8-point character spacing to spread its digits.
        strText = Me.cboState.Text.ToUpper
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 51, 260, 0)

        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(8)
        strText = Me.txtOffPIN.Text.ToUpper
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 275, 260, 0)

        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(0)
        strText = Me.txtCountry.Text.ToUpper
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 365, 260, 0)

        objPDFContent.SetFontAndSize(objFont, 22.5)
        objPDFContent.SetFontAndSize(objFont, 18)
        If chk8.Checked = True Then
            img.SetAbsolutePosition(35, 244)
            objPDFContent.AddImage(img)
        End If

        If chk9.Checked = True Then
            img.SetAbsolutePosition(35, 230)
            objPDFContent.AddImage(img)
        End If


        ' The country code is right-aligned at x 128, so its last character ends at the same spot
        ' whatever its length.
        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(7)
        strText = Me.txtCountryCode.Text.ToUpper
        objPDFContent.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, strText, 128, 208, 0)

        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(0)
        ' The STD code and the phone number are filled from their last character leftwards, each
        ' character right-aligned, so the digits fill the rightmost positions. For a 3-digit code
        ' the digits land at 250, 237 and 224, because 250 - 12.6 = 237.4 is stored as 237. An
        ' empty field makes the loop run zero times.
        intLeft = 250
        For i = txtSTDCode.Text.Length To 1 Step -1
            strText = Mid(Me.txtSTDCode.Text.ToUpper, i, 1)
            objPDFContent.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, strText, intLeft, 208, 0)
            intLeft = intLeft - 12.6
        Next

        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(0)
        intLeft = 432
        For i = txtPhone.Text.Length To 1 Step -1
            strText = Mid(Me.txtPhone.Text.ToUpper, i, 1)
            objPDFContent.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, strText, intLeft, 208, 0)
            intLeft = intLeft - 12.6
        Next

        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(0)
        ' The email address keeps the case it was typed in, unlike most fields, and is neither
        ' split nor truncated.
        strText = Me.txtemailID.Text()
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 95, 195, 0)

        objPDFContent.SetFontAndSize(objFont, 22.5)
        objPDFContent.SetFontAndSize(objFont, 18)
        If chk10.Checked = True Then
            img.SetAbsolutePosition(35, 183)
            objPDFContent.AddImage(img)
        End If

        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(6)
        ' The number from txtAADHAARnumber is drawn as one string with 6-point spacing, and its
        ' case is left unchanged.
        strText = Me.txtAADHAARnumber.Text()
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 260, 182, 0)

        objPDFContent.SetFontAndSize(objFont, 22.5)
        objPDFContent.SetFontAndSize(objFont, 18)
        If chk11.Checked = True Then
            img.SetAbsolutePosition(35, 170)
            objPDFContent.AddImage(img)
        End If

        ' The name from txtAadharName keeps its case and is laid out in rows of 25. The position
        ' is a Double, so unlike the Integer loops above the 11.4 step is exact: 47, 58.4, 69.8
        ' and so on.
        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(5.4)
        ' These loops use zero-based Substring indexes, while the Mid loops above count from 1.
        Dim intCounter As Integer
        Dim dblLeft As Double
        ' Substring(0, 25) is only called when the text is longer than 25 characters, so shorter
        ' text is used whole and never raises an out-of-range error.
        If Me.txtAadharName.Text.Length > 25 Then
            strText = Me.txtAadharName.Text.Substring(0, 25)
        Else
            strText = Me.txtAadharName.Text
        End If
        dblLeft = 47
        For intCounter = 0 To strText.Length - 1 Step 1
            objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText.Substring(intCounter, 1), dblLeft, 161, 0)
            dblLeft += 11.4
        Next
        dblLeft = 47
        ' Characters 26 to 50 go to the row at y 148, and any after them to the row at y 135.
        If Me.txtAadharName.Text.Length > 25 Then
            objPDFContent.SetFontAndSize(objFont, 9)
            objPDFContent.SetCharacterSpacing(5.4)
            ' For 26 to 50 characters the second row takes the remainder; over 50, it takes
            ' exactly characters 26-50.
            If Me.txtAadharName.Text.Length > 50 Then
                strText = Me.txtAadharName.Text.Substring(25, 25)
            Else
                strText = Me.txtAadharName.Text.Substring(25)
            End If

            For intCounter = 0 To strText.Length - 1 Step 1
                objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText.Substring(intCounter, 1), dblLeft, 148, 0)
                dblLeft += 11.4
            Next
        End If
        dblLeft = 47
        If Me.txtAadharName.Text.Length > 50 Then
            objPDFContent.SetFontAndSize(objFont, 9)
            objPDFContent.SetCharacterSpacing(5.4)
            ' The third row takes everything from character 51 onward with no cap. A longer tail
            ' keeps running to the right at the same 11.4 step.
            strText = Me.txtAadharName.Text.Substring(50)

            For intCounter = 0 To strText.Length - 1 Step 1
                objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText.Substring(intCounter, 1), dblLeft, 135, 0)
                dblLeft += 11.4
            Next
        End If

        ' The values from txtPAN1, txtPAN2 and txtPAN3 share the row at y 113, starting at x 72,
        ' 205 and 338, each with 5.1-point spacing.
        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(5.1)
        strText = Me.txtPAN1.Text.ToUpper
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 72, 113, 0)

        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(5.1)
        strText = Me.txtPAN2.Text.ToUpper
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 205, 113, 0)

        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(5.1)
        strText = Me.txtPAN3.Text.ToUpper
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 338, 113, 0)

        objPDFContent.SetFontAndSize(objFont, 9)
        ' The spacing is reset to 0 here because the 5.1-point setting would otherwise carry over
        ' to the name and capacity on the y 90 row.
        objPDFContent.SetCharacterSpacing(0)
        strText = Me.txtName.Text.ToUpper
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 75, 90, 0)

        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(0)
        strText = Me.txtCapacity.Text.ToUpper
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 385, 90, 0)

        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(0)
        ' The values from txtNoOfDoc and txtPLACE are written as whole, upper-cased strings at y
        ' 68 and y 55.
        strText = Me.txtNoOfDoc.Text.ToUpper
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 128, 68, 0)

        objPDFContent.SetFontAndSize(objFont, 9)
        objPDFContent.SetCharacterSpacing(0)
        strText = Me.txtPLACE.Text.ToUpper
        objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 108, 55, 0)

        ' The date is drawn only when IsDate accepts the text. CDate then parses it under the
        ' current culture, and the ddMMyyyy format gives eight digits with no separators, spread
        ' apart by 10-point spacing.
        If IsDate(Me.mskVerifyDate.Text) Then
            objPDFContent.SetFontAndSize(objFont, 9)
            objPDFContent.SetCharacterSpacing(10)
            strText = CDate(Me.mskVerifyDate.Text.ToUpper).ToString("ddMMyyyy")
            objPDFContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 108, 30, 0)
        End If

        ' EndText closes the text block opened by BeginText. The document is closed next so the
        ' writer finishes the PDF before the file stream and the template reader are released.
        objPDFContent.EndText()
        objDoc.Close()
        objFile.Close()
        objPDFReader.Close()
        ' Explorer is given the quoted output path and opens the finished PDF with the program the
        ' system associates with it. The quotes keep a path with spaces, such as this file name,
        ' together as one argument.
        Shell("explorer """ & OutputPathCR & """", AppWinStyle.MaximizedFocus)
    End Sub
#End Region

End Class
