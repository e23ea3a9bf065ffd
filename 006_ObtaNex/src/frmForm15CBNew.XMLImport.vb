' Loads an XML file and copies its values into this form's controls, so that a saved form can be
' filled back into the screen. The root's child elements are walked in document order, and each
' section is picked by its local name. Within a section, each child element is matched by name to
' one textbox or combo box. Amounts pass through Val, dates are reformatted, and list choices are
' set by index offset, by a code suffix on the item text, or by prefix search. Only elements
' present in the file are written, so any control with no matching element keeps whatever value it
' already had.
Imports System.IO
Imports System.Xml
Imports System.Data.OleDb
Imports System.Security.Permissions
Imports System.Web
Imports System.IO.Compression
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmForm15CBNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the full path of the XML file, and fills the form from it as a side effect. The same
    ''' loop variables (xdoccrefno, str_greq, intGreq and i) are reused by every section, so each
    ''' section must assign them again before reading them. When the same element name appears
    ''' twice, the later one overwrites the earlier one.
    ''' </summary>
    Private Sub ImportFromXML(ByVal FileName As String)
        ' With errors resumed, any statement that throws is skipped and the next one runs.
        ' Examples are a file that fails to load, a child that is not an element, or an
        ' out-of-range SelectedIndex. A bad value therefore leaves just that one control
        ' unchanged, and no error reaches the caller.
        On Error Resume Next
        Dim xdoccrefno As XmlElement
        Dim xc As XmlNode, x As Integer
        Dim str As String = ""
        Dim str_greq As String = ""
        Dim str_gresp As String = ""
        Dim strAmount As String = ""
        Dim intGreq As Integer = 0
        Dim XMLDoc As XmlDocument
        XMLDoc = New XmlDocument
        ' If Load throws, the error is skipped and XMLDoc stays an empty document with no root, so
        ' the check below reports it.
        XMLDoc.Load(FileName)
        ' A missing root means nothing can be imported, so the user is told and no control is
        ' touched.
        If XMLDoc.DocumentElement Is Nothing Then
            MsgBox("Blank or Invalid XML file, could not load the file", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Only the root's direct children are treated as sections. Deeper nodes are reached solely
        ' through the section handlers below.
        For x = 0 To XMLDoc.DocumentElement.ChildNodes.Count - 1
            xc = XMLDoc.DocumentElement.ChildNodes.Item(x)
            ' A missing child node ends the whole import, and any sections after it are not read.
            If xc.Equals(Nothing) Then
                Exit Sub
            End If
            str = xc.LocalName
            ' Section names are compared exactly and case-sensitively. Any name not listed here
            ' falls through with no action.
            Select Case str
                ' Header sections, and nodes without a local name, are deliberately ignored.
                Case "CreationInfo", "FormCreationInfo", ""
                ' This section supplies only the year label; its other children are ignored.
                Case "Form_Details"
                    If xc.HasChildNodes Then
                        For i = 0 To xc.ChildNodes.Count - 1
                            xdoccrefno = xc.ChildNodes.Item(i)
                            str_greq = xdoccrefno.LocalName
                            If xdoccrefno Is Nothing Then
                            Else
                                If str_greq = "AssessmentYear" Then
                                    ' The label shows the preceding year and the given one. For
                                    ' example, an AssessmentYear of 2024 gives "2023-2024",
                                    ' because Val("2024") - 1 is 2023.
                                    lblFY.Text = CStr(Val(xdoccrefno.InnerText) - 1) & "-" & xdoccrefno.InnerText
                                End If
                            End If
                        Next
                    End If
                ' Remitter and beneficiary title fields are taken from this section, together with
                ' the remitter's name and PAN.
                Case "RemitterDetails"
                    If xc.HasChildNodes Then
                        For i = 0 To xc.ChildNodes.Count - 1
                            xdoccrefno = xc.ChildNodes.Item(i)
                            str_greq = xdoccrefno.LocalName
                            If xdoccrefno Is Nothing Then
                            Else
                                If str_greq = "IorWe" Then
                                    ' The XML stores a 1-based choice, while SelectedIndex is
                                    ' 0-based. So "1" selects the first item, and "0" gives -1,
                                    ' which clears the selection. A number beyond the list raises
                                    ' an error, which is skipped, leaving the prior choice in
                                    ' place.
                                    Me.cboIWe.SelectedIndex = Val(xdoccrefno.InnerText) - 1
                                ElseIf str_greq = "RemitterHonorific" Then
                                    Me.cboPrefixRemitter.SelectedIndex = Val(xdoccrefno.InnerText) - 1
                                ElseIf str_greq = "NameRemitter" Then
                                    Me.txtRemitterName.Text = xdoccrefno.InnerText
                                ElseIf str_greq = "PAN" Then
                                    Me.txtPANTAN.Text = xdoccrefno.InnerText
                                ElseIf str_greq = "BeneficiaryHonorific" Then
                                    Me.cboPrefixBeneficiary.SelectedIndex = Val(xdoccrefno.InnerText) - 1
                                End If
                            End If
                        Next
                    End If
                ' This section holds the beneficiary's name and a nested address block. Each
                ' address part is read one level deeper.
                Case "RemitteeDetls"
                    If xc.HasChildNodes Then
                        For i = 0 To xc.ChildNodes.Count - 1
                            xdoccrefno = xc.ChildNodes.Item(i)
                            str_greq = xdoccrefno.LocalName
                            If xdoccrefno Is Nothing Then
                            Else
                                If str_greq = "NameRemittee" Then
                                    Me.txtBeneficiaryName.Text = xdoccrefno.InnerText
                                ElseIf str_greq = "RemitteeAddrs" Then
                                    ' Address parts may come in any order. Each one is dispatched
                                    ' by name, and any unknown part is skipped.
                                    For intGreq = 0 To xdoccrefno.ChildNodes.Count - 1
                                        Select Case xdoccrefno.ChildNodes.Item(intGreq).LocalName
                                            Case "PremisesBuildingVillage"
                                                Me.txtBeneficiaryPremises.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            Case "TownCityDistrict"
                                                Me.txtBeneficiaryCity.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            Case "FlatDoorBuilding"
                                                Me.txtBeneficiaryFlat.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            Case "AreaLocality"
                                                Me.txtBeneficiaryArea.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            Case "Pincode"
                                                Me.txtBeneficiaryZIPCode.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            ' Pincode and ZipCode both feed the same box, so
                                            ' whichever appears later in the address wins.
                                            Case "ZipCode"
                                                Me.txtBeneficiaryZIPCode.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            Case "State"
                                                Me.txtBeneficiaryState.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            Case "RoadStreet"
                                                Me.txtBeneficiaryRoad.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            Case "Country"
                                                ' Countries are matched by the code after a hyphen
                                                ' at the end of an item's text. For example, a
                                                ' Country value of 85 selects the first item ending
                                                ' in "-85". With no match, the previous selection
                                                ' stays.
                                                Dim i_cnt As Integer
                                                For i_cnt = 0 To cboBeneficiaryCountry.Items.Count - 1
                                                    If (Me.cboBeneficiaryCountry.Items(i_cnt).ToString.EndsWith("-" & xdoccrefno.ChildNodes.Item(intGreq).InnerText)) Then
                                                        Me.cboBeneficiaryCountry.SelectedIndex = i_cnt
                                                        Exit For
                                                    End If
                                                Next
                                        End Select
                                    Next
                                End If
                            End If
                        Next
                    End If
                ' This section covers country, currency, amounts, bank, date, nature of
                ' remittance, purpose codes and the gross-up choice.
                Case "RemittanceDetails"
                    If xc.HasChildNodes Then
                        For i = 0 To xc.ChildNodes.Count - 1
                            xdoccrefno = xc.ChildNodes.Item(i)
                            str_greq = xdoccrefno.LocalName
                            If xdoccrefno Is Nothing Then
                            Else
                                ' Unlike the other sections, this one uses Select Case on the
                                ' element name. Any name not listed is ignored.
                                Select Case str_greq
                                    Case "CountryRemMadeSecb"
                                        Dim i_cnt As Integer
                                        ' This is the same hyphen-suffix match as the country
                                        ' lookup. The first matching item wins, and later matches
                                        ' are never checked.
                                        For i_cnt = 0 To cboRemittanceCountry.Items.Count - 1
                                            If (Me.cboRemittanceCountry.Items(i_cnt).ToString.EndsWith("-" & xdoccrefno.InnerText)) Then
                                                Me.cboRemittanceCountry.SelectedIndex = i_cnt
                                                Exit For
                                            End If
                                        Next
                                    Case "CountryRemMadeSecbDesc"
                                        Me.txtOtherCountry.Text = xdoccrefno.InnerText
                                    Case "CurrencySecbCode"
                                        ' The code is first assigned as the combo's text. If that
                                        ' leaves the text empty, the code falls back to finding an
                                        ' item whose text ends in "-" plus the code.
                                        Me.cboRemittanceCurrency.Text = xdoccrefno.InnerText
                                        If Me.cboRemittanceCurrency.Text = "" Then
                                            Dim i_cnt As Integer
                                            For i_cnt = 0 To cboRemittanceCurrency.Items.Count - 1
                                                If (Me.cboRemittanceCurrency.Items(i_cnt).ToString.EndsWith("-" & xdoccrefno.InnerText)) Then
                                                    Me.cboRemittanceCurrency.SelectedIndex = i_cnt
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                    Case "CurrencySecbDesc"
                                        Me.txtOtherCurrency.Text = xdoccrefno.InnerText
                                    Case "AmtPayForgnRem"
                                        ' Val reads only the leading numeric part, and the result
                                        ' is converted back to text. "1500.50" stays 1500.5,
                                        ' "1,000" becomes 1 because Val stops at the comma, and
                                        ' non-numeric text becomes 0.
                                        Me.txtRemittanceAmountPayableForeign.Text = Val(xdoccrefno.InnerText)
                                    Case "AmtPayIndRem"
                                        Me.txtRemittanceAmountPayableINR.Text = Val(xdoccrefno.InnerText)
                                    Case "NameBankCode"
                                        ' This uses the same text-then-suffix fallback as the
                                        ' currency code, applied to the bank list.
                                        Me.cboRemittanceNameOfBank.Text = xdoccrefno.InnerText
                                        If Me.cboRemittanceNameOfBank.Text = "" Then
                                            Dim i_cnt As Integer
                                            For i_cnt = 0 To cboRemittanceNameOfBank.Items.Count - 1
                                                If (Me.cboRemittanceNameOfBank.Items(i_cnt).ToString.EndsWith("-" & xdoccrefno.InnerText)) Then
                                                    Me.cboRemittanceNameOfBank.SelectedIndex = i_cnt
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                    Case "NameBankDesc"
                                        Me.txtRemittanceOtherBank.Text = xdoccrefno.InnerText
                                    Case "BranchName"
                                        Me.txtRemittanceBranchOfBank.Text = xdoccrefno.InnerText
                                    Case "BsrCode"
                                        Me.txtBSRCode.Text = xdoccrefno.InnerText
                                    Case "PropDateRem"
                                        ' Any string that IsDate accepts is rewritten as
                                        ' day/month/year for the masked box; for example,
                                        ' "2024-03-15" becomes "15/03/2024". Anything else resets
                                        ' the mask to its blank placeholder.
                                        If IsDate(xdoccrefno.InnerText) = True Then
                                            Me.mskRemittanceDate.Text = CDate(xdoccrefno.InnerText).ToString("dd/MM/yyyy")
                                        Else
                                            Me.mskRemittanceDate.Text = "__/__/____"
                                        End If
                                    Case "NatureRemCategory"
                                        Dim i_cnt As Integer
                                        ' The nature category is matched by hyphen suffix, like
                                        ' countries. The free-text nature goes separately into the
                                        ' "other" box below.
                                        For i_cnt = 0 To cboNatureOfRemittance.Items.Count - 1
                                            If (Me.cboNatureOfRemittance.Items(i_cnt).ToString.EndsWith("-" & xdoccrefno.InnerText)) Then
                                                Me.cboNatureOfRemittance.SelectedIndex = i_cnt
                                                Exit For
                                            End If
                                        Next
                                    Case "NatureRemCode"
                                        Me.txtOtherNatureOfRemittance.Text = xdoccrefno.InnerText
                                    Case "RevPurCategory"
                                        Dim i_cnt As Integer
                                        ' Purpose category and code items carry their code after a
                                        ' pipe rather than a hyphen. So "|S1001" matches an item
                                        ' ending in that text, and a hyphen-suffixed item would
                                        ' not match.
                                        For i_cnt = 0 To cboNatureOfRemittanceCode.Items.Count - 1
                                            If (Me.cboNatureOfRemittanceCode.Items(i_cnt).ToString.EndsWith("|" & xdoccrefno.InnerText)) Then
                                                Me.cboNatureOfRemittanceCode.SelectedIndex = i_cnt
                                                Exit For
                                            End If
                                        Next
                                    Case "RevPurCode"
                                        Dim i_cnt As Integer
                                        For i_cnt = 0 To cboRBICode.Items.Count - 1
                                            If (Me.cboRBICode.Items(i_cnt).ToString.EndsWith("|" & xdoccrefno.InnerText)) Then
                                                Me.cboRBICode.SelectedIndex = i_cnt
                                                Exit For
                                            End If
                                        Next
                                    Case "TaxPayGrossSecb"
                                        ' FindString returns the first item beginning with the
                                        ' given text, ignoring case, or -1 if there is none.
                                        ' Setting -1 clears the choice. This pattern repeats for
                                        ' every flag-style combo below.
                                        Me.cboGrossUp.SelectedIndex = Me.cboGrossUp.FindString(xdoccrefno.InnerText)
                                End Select
                            End If
                        Next
                    End If
                ' This section fills the taxability choice, the reason and section text, two
                ' Val-parsed amounts and the basis text.
                Case "ItActDetails"
                    If xc.HasChildNodes Then
                        For i = 0 To xc.ChildNodes.Count - 1
                            xdoccrefno = xc.ChildNodes.Item(i)
                            str_greq = xdoccrefno.LocalName
                            If xdoccrefno Is Nothing Then
                            Else
                                If str_greq = "RemittanceCharIndia" Then
                                    ' Taxability is chosen by prefix match, so the XML value must
                                    ' equal the start of an item's text.
                                    Me.cboTaxabilityUnderITAct.SelectedIndex = Me.cboTaxabilityUnderITAct.FindString(xdoccrefno.InnerText)
                                ElseIf str_greq = "ReasonNot" Then
                                    txtReasonTaxability.Text = xdoccrefno.InnerText
                                ElseIf str_greq = "SecRemCovered" Then
                                    txtITSec.Text = xdoccrefno.InnerText
                                ElseIf str_greq = "AmtIncChrgIt" Then
                                    txtAmtChargeableToTax.Text = Val(xdoccrefno.InnerText)
                                ElseIf str_greq = "TaxLiablIt" Then
                                    txtTaxLiability.Text = Val(xdoccrefno.InnerText)
                                ElseIf str_greq = "BasisDeterTax" Then
                                    txtBasis.Text = xdoccrefno.InnerText
                                End If
                            End If
                        Next
                    End If
                ' This section has the most fields. There are yes/no style flags set by prefix
                ' search, articles and reasons copied as text, and the taxable income, liability
                ' and gain amounts passed through Val.
                Case "DTAADetails"
                    If xc.HasChildNodes Then
                        For i = 0 To xc.ChildNodes.Count - 1
                            xdoccrefno = xc.ChildNodes.Item(i)
                            str_greq = xdoccrefno.LocalName
                            If xdoccrefno Is Nothing Then
                            Else
                                Select Case str_greq
                                    Case "TaxResidCert"
                                        ' A certificate flag with no matching prefix sets the
                                        ' index to -1, which clears the selection.
                                        Me.cboResCertificate.SelectedIndex = Me.cboResCertificate.FindString(xdoccrefno.InnerText)
                                    Case "RelevantDtaa"
                                        Me.txtRelDTAA.Text = xdoccrefno.InnerText
                                    Case "RelevantArtDtaa"
                                        Me.txtDTAAArtical.Text = xdoccrefno.InnerText
                                    Case "TaxIncDtaa"
                                        Me.txtTaxableIncomeDTAA.Text = Val(xdoccrefno.InnerText)
                                    Case "TaxLiablDtaa"
                                        Me.txtDTAATAx.Text = Val(xdoccrefno.InnerText)
                                    Case "RemForRoyFlg"
                                        Me.cboTechServices.SelectedIndex = Me.cboTechServices.FindString(xdoccrefno.InnerText)
                                    Case "ArtDtaa"
                                        Me.txtRoyaltyArtical.Text = xdoccrefno.InnerText
                                    Case "RateTdsADtaa"
                                        ' Rates here are copied as raw text, not through Val, so
                                        ' any non-numeric characters are kept exactly as written.
                                        Me.txtRoyaltyTDSRate.Text = xdoccrefno.InnerText
                                    Case "RemAcctBusIncFlg"
                                        Me.cboBP.SelectedIndex = Me.cboBP.FindString(xdoccrefno.InnerText)
                                    Case "IncLiabIndiaFlg"
                                        Me.cboBPLiableToTaxInIndia.SelectedIndex = Me.cboBPLiableToTaxInIndia.FindString(xdoccrefno.InnerText)
                                    Case "ArrAtRateDedTax"
                                        Me.txtBPBasis.Text = xdoccrefno.InnerText
                                    Case "ReasonofReleventArtDtaa"
                                        Me.txtBPReasonDTAA.Text = xdoccrefno.InnerText
                                    Case "RemOnCapGainFlg"
                                        Me.cboCG.SelectedIndex = Me.cboCG.FindString(xdoccrefno.InnerText)
                                    Case "AmtLongTrm"
                                        Me.txtLTCG.Text = Val(xdoccrefno.InnerText)
                                    Case "AmtShortTrm"
                                        Me.txtSTCG.Text = Val(xdoccrefno.InnerText)
                                    Case "BasisTaxIncDtaa"
                                        Me.txtCGBasis.Text = xdoccrefno.InnerText
                                    Case "OtherRemDtaa"
                                        Me.cboOS.SelectedIndex = Me.cboOS.FindString(xdoccrefno.InnerText)
                                    Case "NatureRemDtaa"
                                        Me.txtOSNature.Text = xdoccrefno.InnerText
                                    Case "TaxIndDtaaFlg"
                                        Me.cboTaxable.SelectedIndex = Me.cboTaxable.FindString(xdoccrefno.InnerText)
                                    Case "RateTdsDDtaa"
                                        Me.txtOSRate.Text = xdoccrefno.InnerText
                                    Case "RelArtDetlDDtaa"
                                        Me.txtOSReason.Text = xdoccrefno.InnerText
                                End Select
                            End If
                        Next
                    End If
                ' This section supplies the TDS amounts, the rate choice, the rate value, the
                ' actual TDS and the deduction date.
                Case "TDSDetails"
                    If xc.HasChildNodes Then
                        For i = 0 To xc.ChildNodes.Count - 1
                            xdoccrefno = xc.ChildNodes.Item(i)
                            str_greq = xdoccrefno.LocalName
                            If xdoccrefno Is Nothing Then
                            Else
                                If str_greq = "AmtPayForgnTds" Then
                                    Me.txtTDSForeign.Text = Val(xdoccrefno.InnerText)
                                ElseIf str_greq = "AmtPayIndianTds" Then
                                    Me.txtTDSINR.Text = Val(xdoccrefno.InnerText)
                                ElseIf str_greq = "RateTdsSecbFlg" Then
                                    ' The rate flag uses the same 1-based to 0-based offset as the
                                    ' title fields. For example, "2" selects the second item.
                                    Me.cboTDSRate.SelectedIndex = Val(xdoccrefno.InnerText) - 1
                                ElseIf str_greq = "RateTdsSecB" Then
                                    Me.txtRate.Text = xdoccrefno.InnerText
                                ElseIf str_greq = "ActlAmtTdsForgn" Then
                                    Me.txtActualTDS.Text = Val(xdoccrefno.InnerText)
                                ElseIf str_greq = "DednDateTds" Then
                                    ' The deduction date follows the same IsDate rule as the
                                    ' remittance date, including the placeholder for bad input.
                                    If IsDate(xdoccrefno.InnerText) = True Then
                                        Me.mskTDSDate.Text = CDate(xdoccrefno.InnerText).ToString("dd/MM/yyyy")
                                    Else
                                        Me.mskTDSDate.Text = "__/__/____"
                                    End If
                                End If
                            End If
                        Next
                    End If
                ' This is the accountant's name, firm, nested address, membership number and
                ' registration number. The address uses the same part names as the beneficiary
                ' address but writes to the accountant controls.
                Case "AcctntDetls"
                    If xc.HasChildNodes Then
                        For i = 0 To xc.ChildNodes.Count - 1
                            xdoccrefno = xc.ChildNodes.Item(i)
                            str_greq = xdoccrefno.LocalName
                            If xdoccrefno Is Nothing Then
                            Else
                                If str_greq = "NameAcctnt" Then
                                    Me.txtAccountantName.Text = xdoccrefno.InnerText
                                ElseIf str_greq = "NameFirmAcctnt" Then
                                    Me.txtFirmName.Text = xdoccrefno.InnerText
                                ElseIf str_greq = "AcctntAddrs" Then
                                    ' Each address part is dispatched by name, so order in the
                                    ' file does not matter, and any unknown part is ignored.
                                    For intGreq = 0 To xdoccrefno.ChildNodes.Count - 1
                                        Select Case xdoccrefno.ChildNodes.Item(intGreq).LocalName
                                            Case "PremisesBuildingVillage"
                                                Me.txtAccountantPremises.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            Case "TownCityDistrict"
                                                Me.txtAccountantCity.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            Case "FlatDoorBuilding"
                                                Me.txtAccountantFlat.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            Case "AreaLocality"
                                                Me.txtAccountantArea.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            Case "Pincode"
                                                ' Pincode and ZipCode share the PIN box here too, so
                                                ' the later element overwrites the earlier one.
                                                Me.txtAccountantPIN.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            Case "ZipCode"
                                                Me.txtAccountantPIN.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            Case "State"
                                                Me.txtAccountantState.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            Case "RoadStreet"
                                                Me.txtAccountantRoad.Text = xdoccrefno.ChildNodes.Item(intGreq).InnerText
                                            Case "Country"
                                                ' The accountant country uses the same first-match
                                                ' hyphen-suffix lookup as the beneficiary country.
                                                ' With no match, the current selection stays.
                                                Dim i_cnt As Integer
                                                For i_cnt = 0 To cboAccountantCountry.Items.Count - 1
                                                    If (Me.cboAccountantCountry.Items(i_cnt).ToString.EndsWith("-" & xdoccrefno.ChildNodes.Item(intGreq).InnerText)) Then
                                                        Me.cboAccountantCountry.SelectedIndex = i_cnt
                                                        Exit For
                                                    End If
                                                Next
                                        End Select
                                    Next
                                ElseIf str_greq = "MembershipNumber" Then
                                    Me.txtMembershipNumber.Text = xdoccrefno.InnerText
                                ElseIf str_greq = "RegNoAcctnt" Then
                                    Me.txtRegistrationNumber.Text = xdoccrefno.InnerText
                                End If
                            End If
                        Next
                    End If
            End Select
        Next
    End Sub
End Class
