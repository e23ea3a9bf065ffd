' Builds a SQL query from the search box, the group, sub-group and category combos and several
' form-level flags, runs it, and fills the assessee ListView with the rows it returns.
' LoadAssesseeList chooses one SELECT text from a decision tree with a branch for each database
' dialect. It can wrap that text with a TAN condition, appends the sort order and passes it to
' GetTable. It then clears and refills lstList, picks the row to select, colours rows marked for
' SMS, and updates the shared strMobileNumbers, lnAssesseeCount and count label. Any runtime error
' goes to one handler, which shows a message and leaves the sub.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports System.ComponentModel

Partial Public Class frmAssesseeIndex
    Inherits Form

    ''' <summary>
    ''' Rebuilds the list from scratch on every call, so callers can run it again after any change
    ''' to the search text, the combos or the TAN checkbox. The old items and columns are removed
    ''' only after a table has come back. Both early exits happen before that point: an unknown
    ''' search field, or GetTable returning Nothing. In those cases the previous list stays on
    ''' screen unchanged.
    ''' </summary>
    Public Sub LoadAssesseeList() ' Load Assessee in ListView
        ' A failure anywhere below jumps to ErrorFnc, whether it happens while building the text,
        ' inside GetTable or while adding items. If the failure comes after Clear, the list may be
        ' left partly filled.
        On Error GoTo ErrorFnc
        ' tmpSQLStr stays Nothing until a branch of the tree assigns it. lnRecCount is used in the
        ' fill loop as both the row index and the item index.
        Dim tmpTable As New DataTable, tmpSQLStr As String
        Dim strfilterSQL As String, lnRecCount As Integer
        Dim strUserGroupList As String
        strUserGroupList = ""
        ' With security on, the returned text is pasted verbatim between "IN (" and ")" in every
        ' restricted query, so it must already be in SQL list syntax. An empty result or the word
        ' All is treated as no restriction, and the IN clause is left out.
        If blnEnablePasswordSecurity Then strUserGroupList = GetGroupPermission()

        ' Each apostrophe is doubled so the typed text stays inside the single-quoted SQL literal
        ' it is spliced into. For example, O'Brien becomes O''Brien, and the database reads it
        ' back as O'Brien. The same is done for the three combo texts.
        Dim strSearchText As String = txtSearch.Text.Replace("'", "''")
        Dim strGroupText As String = cboGroup.Text.Replace("'", "''")
        Dim strSubGroupText As String = cboSubGroup.Text.Replace("'", "''")
        Dim strCategoryText As String = cboCategory.Text.Replace("'", "''")
        ' MySQL string literals treat a backslash as an escape character by default, so
        ' backslashes are doubled only for that dialect. For example, A\B is sent as A\\B and read
        ' back as A\B. The other dialect gets the text with only the apostrophes doubled.
        If blnIsMySql Then
            strSearchText = strSearchText.Replace("\", "\\")
            strGroupText = strGroupText.Replace("\", "\\")
            strSubGroupText = strSubGroupText.Replace("\", "\\")
            strCategoryText = strCategoryText.Replace("\", "\\")
        End If

        ' This is the base condition added to the All, Mark for SMS and specific-group queries. A
        ' row is shown when HideFlag is null or 0, and any other value hides it. The Filter search
        ' queries below are built without it.
        strfilterSQL = "(HideFlag is null or HideFlag=0)" 'Hide
        '-----------------------------------------------------------------------------------------
        If blnIsMySql = False Then
            ' The group combo picks the query family: All, Filter, Mark for SMS, or any other
            ' text, which is used as an Assessee_Group value. These tests read the raw combo text,
            ' while the escaped copies are the ones spliced into the SQL.
            If Me.cboGroup.Text = "All" Then
                ' A category that is empty or All adds no Category condition. Any other text
                ' limits the rows to that exact category.
                If Me.cboCategory.Text = "" Or Me.cboCategory.Text = "All" Then
                    If blnEnablePasswordSecurity Then
                        ' With security on but a list that is empty or All, the result is the same
                        ' unrestricted query as with security off.
                        If strUserGroupList = "" Or strUserGroupList = "All" Then
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 From TDS_AssesseeInfo " _
                              & "Where " & strfilterSQL & " "
                        Else
                            ' Isnull(Assessee_Group,'') turns a null group into an empty string
                            ' before the IN test. Assessees with no group therefore appear only
                            ' when the permission list contains ''.
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                                & " From TDS_AssesseeInfo Where Isnull(Assessee_Group,'') IN (" & strUserGroupList & ") And " _
                                & "" & strfilterSQL & " "
                        End If
                    Else
                        ' With security off, this returns all visible assessees in every group.
                        ' The text becomes Select ... From TDS_AssesseeInfo Where (HideFlag is
                        ' null or HideFlag=0).
                        tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                                & " From TDS_AssesseeInfo" _
                                & " Where " & strfilterSQL & ""
                    End If

                Else
                    ' The same three security outcomes as above, each with an extra Category
                    ' equality test.
                    If blnEnablePasswordSecurity Then
                        If strUserGroupList = "" Or strUserGroupList = "All" Then
                            ' The category is compared for equality with the escaped combo text,
                            ' so it must match the stored value, within whatever collation the
                            ' database applies.
                            tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                               & " From TDS_AssesseeInfo Where Category ='" & strCategoryText & "' And " _
                               & "" & strfilterSQL & ""
                        Else
                            ' Category, permitted group and the hide filter are joined by And, so
                            ' a row must pass all three to appear.
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & " From TDS_AssesseeInfo Where Category ='" & strCategoryText & "' And Isnull(Assessee_Group,'') IN (" & strUserGroupList & ") And " _
                                & "" & strfilterSQL & ""
                        End If

                    Else
                        tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                             & " From TDS_AssesseeInfo Where Category ='" & strCategoryText & "' And " _
                             & "" & strfilterSQL & ""
                    End If

                End If
            ElseIf Me.cboGroup.Text = "Filter" Then
                ' strSearchOn is form-level state that names which columns to search. Each Case
                ' builds a LIKE search on strSearchText, and the value must match one of these
                ' labels exactly to be recognised.
                Select Case strSearchOn
                    ' The three LIKE patterns (ends with, starts with, contains) together match
                    ' any PAN that holds the text anywhere. With an empty search text the patterns
                    ' reduce to % and %%, so every row with a non-null PAN matches.
                    Case "PAN"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                ' With no group restriction, the Where clause is only the OR
                                ' chain, so it needs no parentheses.
                                tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "  From TDS_AssesseeInfo " _
                                    & " Where PAN Like '%" & strSearchText & "'" _
                                    & " or PAN Like '" & strSearchText & "%'" _
                                    & " or PAN Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                ' The OR chain is put in parentheses before And is added. Because
                                ' And binds tighter than Or, leaving them out would apply the
                                ' group test only to the last LIKE term, and the first two terms
                                ' would return rows from any group.
                                tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "  From TDS_AssesseeInfo " _
                                    & " Where (PAN Like '%" & strSearchText & "'" _
                                    & " or PAN Like '" & strSearchText & "%'" _
                                    & " or PAN Like '%" & strSearchText & "%') " _
                                    & " And Isnull(Assessee_Group,'') IN (" & strUserGroupList & ") "
                            End If

                        Else
                            tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "  From TDS_AssesseeInfo " _
                                & " Where PAN Like '%" & strSearchText & "'" _
                                & " or PAN Like '" & strSearchText & "%'" _
                                & " or PAN Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    ' The same three-pattern search, applied to the TAN column. The branch for
                    ' security with no list and the branch for security off build the same text.
                    Case "TAN"

                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                ' TAN, like the other search columns, is not part of the selected
                                ' columns. It only decides which rows appear.
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo ,MarkSMS,MobileNo,MobileNo2 " _
                                    & "  From TDS_AssesseeInfo " _
                                    & " Where TAN Like '%" & strSearchText & "'" _
                                    & " or TAN Like '" & strSearchText & "%'" _
                                    & " or TAN Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo ,MarkSMS,MobileNo,MobileNo2 " _
                                    & "  From TDS_AssesseeInfo " _
                                    & " Where (TAN Like '%" & strSearchText & "'" _
                                    & " or TAN Like '" & strSearchText & "%'" _
                                    & " or TAN Like '%" & strSearchText & "%') " _
                                    & " And Isnull(Assessee_Group,'') IN (" & strUserGroupList & ") "
                            End If
                        Else
                            tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo ,MarkSMS,MobileNo,MobileNo2 " _
                                & "  From TDS_AssesseeInfo " _
                                & " Where TAN Like '%" & strSearchText & "'" _
                                & " or TAN Like '" & strSearchText & "%'" _
                                & " or TAN Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    ' The name search runs on Assessee_Name, which is also the displayed column
                    ' and the column used by the final Order By.
                    Case "Name"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where Assessee_Name Like '%" & strSearchText & "'" _
                                    & " or Assessee_Name Like '" & strSearchText & "%'" _
                                    & " or Assessee_Name Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                ' The name search is grouped in parentheses so that the IN test on
                                ' the permitted groups applies to all three patterns.
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where (Assessee_Name Like '%" & strSearchText & "'" _
                                    & " or Assessee_Name Like '" & strSearchText & "%'" _
                                    & " or Assessee_Name Like '%" & strSearchText & "%') And Isnull(Assessee_Group,'') IN (" & strUserGroupList & ") "
                            End If

                        Else
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "   From TDS_AssesseeInfo " _
                                & " Where Assessee_Name Like '%" & strSearchText & "'" _
                                & " or Assessee_Name Like '" & strSearchText & "%'" _
                                & " or Assessee_Name Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    ' Office_Name is searched but not selected, so the office name decides whether
                    ' a row is included but never appears in the list.
                    Case "Office Name"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where Office_Name Like '%" & strSearchText & "'" _
                                    & " or Office_Name Like '" & strSearchText & "%'" _
                                    & " or Office_Name Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where (Office_Name Like '%" & strSearchText & "'" _
                                    & " or Office_Name Like '" & strSearchText & "%'" _
                                    & " or Office_Name Like '%" & strSearchText & "%') " _
                                    & " And Isnull(Assessee_Group,'') IN (" & strUserGroupList & ") "
                            End If

                        Else
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "   From TDS_AssesseeInfo " _
                                & " Where Office_Name Like '%" & strSearchText & "'" _
                                & " or Office_Name Like '" & strSearchText & "%'" _
                                & " or Office_Name Like '%" & strSearchText & "%' " _
                                & " "
                        End If


                    ' The address search tests all four address lines with the same three patterns
                    ' each, giving twelve LIKE terms joined by OR. A row appears if any one line
                    ' contains the text.
                    Case "Address"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo ,MarkSMS,MobileNo,MobileNo2 " _
                                    & "  From TDS_AssesseeInfo " _
                                    & " Where Address1 Like '%" & strSearchText & "'" _
                                    & " or Address1 Like '" & strSearchText & "%'" _
                                    & " or Address1 Like '%" & strSearchText & "%' " _
                                    & "  Or Address2 Like '%" & strSearchText & "'" _
                                    & " or Address2 Like '" & strSearchText & "%'" _
                                    & " or Address2 Like '%" & strSearchText & "%' " _
                                    & "  Or Address3 Like '%" & strSearchText & "'" _
                                    & " or Address3 Like '" & strSearchText & "%'" _
                                    & " or Address3 Like '%" & strSearchText & "%' " _
                                    & "  Or Address4 Like '%" & strSearchText & "'" _
                                    & " or Address4 Like '" & strSearchText & "%'" _
                                    & " or Address4 Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                ' One pair of parentheses encloses all twelve terms, so the group
                                ' test applies to the whole address match and not just to the
                                ' Address4 terms.
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo ,MarkSMS,MobileNo,MobileNo2 " _
                                    & "  From TDS_AssesseeInfo " _
                                    & " Where (Address1 Like '%" & strSearchText & "'" _
                                    & " or Address1 Like '" & strSearchText & "%'" _
                                    & " or Address1 Like '%" & strSearchText & "%' " _
                                    & "  Or Address2 Like '%" & strSearchText & "'" _
                                    & " or Address2 Like '" & strSearchText & "%'" _
                                    & " or Address2 Like '%" & strSearchText & "%' " _
                                    & "  Or Address3 Like '%" & strSearchText & "'" _
                                    & " or Address3 Like '" & strSearchText & "%'" _
                                    & " or Address3 Like '%" & strSearchText & "%' " _
                                    & "  Or Address4 Like '%" & strSearchText & "'" _
                                    & " or Address4 Like '" & strSearchText & "%'" _
                                    & " or Address4 Like '%" & strSearchText & "%') " _
                                    & "And Isnull(Assessee_Group,'') IN (" & strUserGroupList & ") "
                            End If

                        Else
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo ,MarkSMS,MobileNo,MobileNo2 " _
                                & "  From TDS_AssesseeInfo " _
                                & " Where Address1 Like '%" & strSearchText & "'" _
                                & " or Address1 Like '" & strSearchText & "%'" _
                                & " or Address1 Like '%" & strSearchText & "%' " _
                                & "  Or Address2 Like '%" & strSearchText & "'" _
                                & " or Address2 Like '" & strSearchText & "%'" _
                                & " or Address2 Like '%" & strSearchText & "%' " _
                                & "  Or Address3 Like '%" & strSearchText & "'" _
                                & " or Address3 Like '" & strSearchText & "%'" _
                                & " or Address3 Like '%" & strSearchText & "%' " _
                                & "  Or Address4 Like '%" & strSearchText & "'" _
                                & " or Address4 Like '" & strSearchText & "%'" _
                                & " or Address4 Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    ' Searches the City column. Because the patterns match any position, a search
                    ' for pur finds any city name that contains pur.
                    Case "City"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where City Like '%" & strSearchText & "'" _
                                    & " or City Like '" & strSearchText & "%'" _
                                    & " or City Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where (City Like '%" & strSearchText & "'" _
                                    & " or City Like '" & strSearchText & "%'" _
                                    & " or City Like '%" & strSearchText & "%') And Isnull(Assessee_Group,'') IN (" & strUserGroupList & ") " _
                                    & " "
                            End If

                        Else
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "   From TDS_AssesseeInfo " _
                                & " Where City Like '%" & strSearchText & "'" _
                                & " or City Like '" & strSearchText & "%'" _
                                & " or City Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    ' Searches File_No as text, so a partial file number such as 12 matches 12,
                    ' 120 and A-312.
                    Case "File No"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where File_No Like '%" & strSearchText & "'" _
                                    & " or File_No Like '" & strSearchText & "%'" _
                                    & " or File_No Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where (File_No Like '%" & strSearchText & "'" _
                                    & " or File_No Like '" & strSearchText & "%'" _
                                    & " or File_No Like '%" & strSearchText & "%') And Isnull(Assessee_Group,'') IN (" & strUserGroupList & ")  " _
                                    & " "
                            End If

                        Else
                            tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "   From TDS_AssesseeInfo " _
                                & " Where File_No Like '%" & strSearchText & "'" _
                                & " or File_No Like '" & strSearchText & "%'" _
                                & " or File_No Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    ' Covers both MobileNo and MobileNo2, so a number stored in either slot finds
                    ' the assessee. Digits are matched as text, so 98765 also matches 9198765000.
                    Case "Mobile No"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where MobileNo Like '%" & strSearchText & "'" _
                                    & " or MobileNo Like '" & strSearchText & "%'" _
                                    & " or MobileNo Like '%" & strSearchText & "%' " _
                                    & "  Or MobileNo2 Like '%" & strSearchText & "'" _
                                    & " or MobileNo2 Like '" & strSearchText & "%'" _
                                    & " or MobileNo2 Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where (MobileNo Like '%" & strSearchText & "'" _
                                    & " or MobileNo Like '" & strSearchText & "%'" _
                                    & " or MobileNo Like '%" & strSearchText & "%' " _
                                    & "  Or MobileNo2 Like '%" & strSearchText & "'" _
                                    & " or MobileNo2 Like '" & strSearchText & "%'" _
                                    & " or MobileNo2 Like '%" & strSearchText & "%') And Isnull(Assessee_Group,'') IN (" & strUserGroupList & ") " _
                                    & " "
                            End If

                        Else
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "   From TDS_AssesseeInfo " _
                                & " Where MobileNo Like '%" & strSearchText & "'" _
                                & " or MobileNo Like '" & strSearchText & "%'" _
                                & " or MobileNo Like '%" & strSearchText & "%' " _
                                & "  Or MobileNo2 Like '%" & strSearchText & "'" _
                                & " or MobileNo2 Like '" & strSearchText & "%'" _
                                & " or MobileNo2 Like '%" & strSearchText & "%' " _
                                & " "
                        End If


                    ' The Aadhaar No label searches the column AsdhaarNo, using the same three
                    ' patterns.
                    Case "Aadhaar No"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where AsdhaarNo Like '%" & strSearchText & "'" _
                                    & " or AsdhaarNo Like '" & strSearchText & "%'" _
                                    & " or AsdhaarNo Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where (AsdhaarNo Like '%" & strSearchText & "'" _
                                    & " or AsdhaarNo Like '" & strSearchText & "%'" _
                                    & " or AsdhaarNo Like '%" & strSearchText & "%') And Isnull(Assessee_Group,'') IN (" & strUserGroupList & ") " _
                                    & " "
                            End If


                        Else
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "   From TDS_AssesseeInfo " _
                                & " Where AsdhaarNo Like '%" & strSearchText & "'" _
                                & " or AsdhaarNo Like '" & strSearchText & "%'" _
                                & " or AsdhaarNo Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    ' Covers both eMail and Email2, so part of an address, such as a domain,
                    ' matches assessees whose first or second email contains it.
                    Case "Email"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where eMail Like '%" & strSearchText & "'" _
                                    & " or eMail Like '" & strSearchText & "%'" _
                                    & " or eMail Like '%" & strSearchText & "%' " _
                                    & "  Or Email2 Like '%" & strSearchText & "'" _
                                    & " or Email2 Like '" & strSearchText & "%'" _
                                    & " or Email2 Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where (eMail Like '%" & strSearchText & "'" _
                                    & " or eMail Like '" & strSearchText & "%'" _
                                    & " or eMail Like '%" & strSearchText & "%' " _
                                    & "  Or Email2 Like '%" & strSearchText & "'" _
                                    & " or Email2 Like '" & strSearchText & "%'" _
                                    & " or Email2 Like '%" & strSearchText & "%' ) And Isnull(Assessee_Group,'') IN (" & strUserGroupList & ") " _
                                    & " "
                            End If

                        Else
                            tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "   From TDS_AssesseeInfo " _
                                & " Where eMail Like '%" & strSearchText & "'" _
                                & " or eMail Like '" & strSearchText & "%'" _
                                & " or eMail Like '%" & strSearchText & "%' " _
                                & "  Or Email2 Like '%" & strSearchText & "'" _
                                & " or Email2 Like '" & strSearchText & "%'" _
                                & " or Email2 Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    ' An unrecognised search field ends the sub before any query runs. The list,
                    ' the count label and strMobileNumbers keep their previous contents.
                    Case Else
                        Exit Sub
                End Select

            ElseIf Me.cboGroup.Text = "Mark for SMS" Then
                ' Lists only rows whose MarkSMS equals 1, still applying the hide filter and, when
                ' active, the permission list.
                If blnEnablePasswordSecurity Then
                    If strUserGroupList = "" Or strUserGroupList = "All" Then
                        tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                            & "   From TDS_AssesseeInfo Where " _
                            & "MarkSMS =1 And" & " " _
                            & "" & strfilterSQL & ""
                    Else
                        ' Three conditions joined by And, so a marked row outside the permitted
                        ' groups is not listed.
                        tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                            & "   From TDS_AssesseeInfo Where " _
                            & "MarkSMS =1 And Isnull(Assessee_Group,'') IN (" & strUserGroupList & ")  And " _
                            & "" & strfilterSQL & ""
                    End If

                Else
                    tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                            & " From TDS_AssesseeInfo Where " _
                            & "MarkSMS =1 And" & " " _
                            & "" & strfilterSQL & ""
                End If

            Else
                ' Any other group text is used as an exact Assessee_Group value. Sub-group and
                ' category each add an equality test only when they are neither empty nor All.
                ' This branch builds its Where clause without strUserGroupList.
                If Me.cboSubGroup.Text = "" Or Me.cboSubGroup.Text = "All" Then
                    If Me.cboCategory.Text = "" Or Me.cboCategory.Text = "All" Then
                        ' Example: group Clients, sub-group All and an empty category give Where
                        ' Assessee_Group ='Clients' And (HideFlag is null or HideFlag=0).
                        tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                                & " From TDS_AssesseeInfo" _
                                & " Where Assessee_Group ='" & strGroupText & "' And" & " " _
                                & "" & strfilterSQL & ""
                    Else
                        ' This covers the category-only case. Together with the branch above and
                        ' the two below, it handles all four combinations of sub-group and
                        ' category: neither, category only, sub-group only, and both.
                        tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                                & " From TDS_AssesseeInfo" _
                                & " Where Assessee_Group ='" & strGroupText & "' And Category='" & strCategoryText & "' And " _
                                & "" & strfilterSQL & ""

                    End If

                Else
                    If Me.cboCategory.Text = "" Or Me.cboCategory.Text = "All" Then
                        ' This covers the sub-group-only case. SubGroup is compared for equality
                        ' with the escaped sub-group text.
                        tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                              & " From TDS_AssesseeInfo" _
                              & " Where Assessee_Group ='" & strGroupText & "' And SubGroup = '" & strSubGroupText & "' And" & " " _
                              & "" & strfilterSQL & ""
                    Else
                        ' This is the most specific case: group, sub-group and category are all
                        ' fixed, and the hide filter still applies.
                        tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                              & " From TDS_AssesseeInfo" _
                              & " Where Assessee_Group ='" & strGroupText & "' And SubGroup = '" & strSubGroupText & "' And Category='" & strCategoryText & "' And" & " " _
                              & "" & strfilterSQL & ""

                    End If
                End If
            End If
        Else
            ' The MySQL branch follows the tree above term for term. The difference in the SQL is
            ' IFNULL in place of Isnull. The spliced texts also had their backslashes doubled
            ' earlier.
            If Me.cboGroup.Text = "All" Then
                If Me.cboCategory.Text = "" Or Me.cboCategory.Text = "All" Then
                    If blnEnablePasswordSecurity Then
                        If strUserGroupList = "" Or strUserGroupList = "All" Then
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 From TDS_AssesseeInfo " _
                              & "Where " & strfilterSQL & " "
                        Else
                            ' IFNULL is MySQL's two-argument null replacement, so a null group is
                            ' compared as '' in the same way as in the other dialect.
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                                & " From TDS_AssesseeInfo Where IFNULL(Assessee_Group,'') IN (" & strUserGroupList & ") And " _
                                & "" & strfilterSQL & "  "

                        End If

                    Else
                        ' With security off and no category, only the hide filter applies.
                        tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                                & " From TDS_AssesseeInfo" _
                                & " Where " & strfilterSQL & " "
                    End If
                Else
                    ' Category
                    If blnEnablePasswordSecurity Then
                        If strUserGroupList = "" Or strUserGroupList = "All" Then
                            ' Category equality plus the hide filter, for security with no list in
                            ' effect.
                            tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                               & " From TDS_AssesseeInfo Where Category ='" & strCategoryText & "' And " _
                               & "" & strfilterSQL & " "
                        Else
                            ' Category, permitted group and the hide filter must all hold.
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & " From TDS_AssesseeInfo Where Category ='" & strCategoryText & "' And IFNULL(Assessee_Group,'') IN (" & strUserGroupList & ") And " _
                                & "" & strfilterSQL & " "
                        End If

                    Else
                        tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                             & " From TDS_AssesseeInfo Where Category ='" & strCategoryText & "' And " _
                             & "" & strfilterSQL & " "
                    End If

                End If
            ElseIf Me.cboGroup.Text = "Filter" Then
                ' Same search fields, patterns and Case labels as the other dialect. An unknown
                ' label again exits before anything changes.
                Select Case strSearchOn
                    Case "PAN"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                ' With no group restriction, the OR chain stands alone after
                                ' Where.
                                tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "  From TDS_AssesseeInfo " _
                                    & " Where PAN Like '%" & strSearchText & "'" _
                                    & " or PAN Like '" & strSearchText & "%'" _
                                    & " or PAN Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                ' The PAN patterns are wrapped in parentheses so that the IFNULL
                                ' group test limits all three patterns.
                                tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "  From TDS_AssesseeInfo " _
                                    & " Where (PAN Like '%" & strSearchText & "'" _
                                    & " or PAN Like '" & strSearchText & "%'" _
                                    & " or PAN Like '%" & strSearchText & "%') " _
                                    & " And IFNULL(Assessee_Group,'') IN (" & strUserGroupList & ") "
                            End If

                        Else
                            tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "  From TDS_AssesseeInfo " _
                                & " Where PAN Like '%" & strSearchText & "'" _
                                & " or PAN Like '" & strSearchText & "%'" _
                                & " or PAN Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    Case "TAN"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo ,MarkSMS,MobileNo,MobileNo2 " _
                                    & "  From TDS_AssesseeInfo " _
                                    & " Where TAN Like '%" & strSearchText & "'" _
                                    & " or TAN Like '" & strSearchText & "%'" _
                                    & " or TAN Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo ,MarkSMS,MobileNo,MobileNo2 " _
                                    & "  From TDS_AssesseeInfo " _
                                    & " Where (TAN Like '%" & strSearchText & "'" _
                                    & " or TAN Like '" & strSearchText & "%'" _
                                    & " or TAN Like '%" & strSearchText & "%') " _
                                    & " And IFNULL(Assessee_Group,'') IN (" & strUserGroupList & ") "
                            End If

                        Else
                            tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo ,MarkSMS,MobileNo,MobileNo2 " _
                                & "  From TDS_AssesseeInfo " _
                                & " Where TAN Like '%" & strSearchText & "'" _
                                & " or TAN Like '" & strSearchText & "%'" _
                                & " or TAN Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    ' The name search on Assessee_Name. The restricted form puts the three
                    ' patterns in parentheses before the And.
                    Case "Name"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where Assessee_Name Like '%" & strSearchText & "'" _
                                    & " or Assessee_Name Like '" & strSearchText & "%'" _
                                    & " or Assessee_Name Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where (Assessee_Name Like '%" & strSearchText & "'" _
                                    & " or Assessee_Name Like '" & strSearchText & "%'" _
                                    & " or Assessee_Name Like '%" & strSearchText & "%')" _
                                    & " And IFNULL(Assessee_Group,'') IN (" & strUserGroupList & ") "
                            End If

                        Else
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "   From TDS_AssesseeInfo " _
                                & " Where Assessee_Name Like '%" & strSearchText & "'" _
                                & " or Assessee_Name Like '" & strSearchText & "%'" _
                                & " or Assessee_Name Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    ' Searches Office_Name, which is used only for matching and is not returned.
                    Case "Office Name"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where Office_Name Like '%" & strSearchText & "'" _
                                    & " or Office_Name Like '" & strSearchText & "%'" _
                                    & " or Office_Name Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where (Office_Name Like '%" & strSearchText & "'" _
                                    & " or Office_Name Like '" & strSearchText & "%'" _
                                    & " or Office_Name Like '%" & strSearchText & "%') " _
                                    & " And IFNULL(Assessee_Group,'') IN (" & strUserGroupList & ") "
                            End If

                        Else
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "   From TDS_AssesseeInfo " _
                                & " Where Office_Name Like '%" & strSearchText & "'" _
                                & " or Office_Name Like '" & strSearchText & "%'" _
                                & " or Office_Name Like '%" & strSearchText & "%' " _
                                & " "
                        End If


                    ' All four address lines, with three patterns each, are joined by OR.
                    Case "Address"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo ,MarkSMS,MobileNo,MobileNo2 " _
                                    & "  From TDS_AssesseeInfo " _
                                    & " Where Address1 Like '%" & strSearchText & "'" _
                                    & " or Address1 Like '" & strSearchText & "%'" _
                                    & " or Address1 Like '%" & strSearchText & "%' " _
                                    & "  Or Address2 Like '%" & strSearchText & "'" _
                                    & " or Address2 Like '" & strSearchText & "%'" _
                                    & " or Address2 Like '%" & strSearchText & "%' " _
                                    & "  Or Address3 Like '%" & strSearchText & "'" _
                                    & " or Address3 Like '" & strSearchText & "%'" _
                                    & " or Address3 Like '%" & strSearchText & "%' " _
                                    & "  Or Address4 Like '%" & strSearchText & "'" _
                                    & " or Address4 Like '" & strSearchText & "%'" _
                                    & " or Address4 Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                ' The closing parenthesis after the twelfth term ends the group
                                ' before And IFNULL is added.
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo ,MarkSMS,MobileNo,MobileNo2 " _
                                    & "  From TDS_AssesseeInfo " _
                                    & " Where (Address1 Like '%" & strSearchText & "'" _
                                    & " or Address1 Like '" & strSearchText & "%'" _
                                    & " or Address1 Like '%" & strSearchText & "%' " _
                                    & "  Or Address2 Like '%" & strSearchText & "'" _
                                    & " or Address2 Like '" & strSearchText & "%'" _
                                    & " or Address2 Like '%" & strSearchText & "%' " _
                                    & "  Or Address3 Like '%" & strSearchText & "'" _
                                    & " or Address3 Like '" & strSearchText & "%'" _
                                    & " or Address3 Like '%" & strSearchText & "%' " _
                                    & "  Or Address4 Like '%" & strSearchText & "'" _
                                    & " or Address4 Like '" & strSearchText & "%'" _
                                    & " or Address4 Like '%" & strSearchText & "%') " _
                                    & "And IFNULL(Assessee_Group,'') IN (" & strUserGroupList & ") "
                            End If

                        Else
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo ,MarkSMS,MobileNo,MobileNo2 " _
                                & "  From TDS_AssesseeInfo " _
                                & " Where Address1 Like '%" & strSearchText & "'" _
                                & " or Address1 Like '" & strSearchText & "%'" _
                                & " or Address1 Like '%" & strSearchText & "%' " _
                                & "  Or Address2 Like '%" & strSearchText & "'" _
                                & " or Address2 Like '" & strSearchText & "%'" _
                                & " or Address2 Like '%" & strSearchText & "%' " _
                                & "  Or Address3 Like '%" & strSearchText & "'" _
                                & " or Address3 Like '" & strSearchText & "%'" _
                                & " or Address3 Like '%" & strSearchText & "%' " _
                                & "  Or Address4 Like '%" & strSearchText & "'" _
                                & " or Address4 Like '" & strSearchText & "%'" _
                                & " or Address4 Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    ' City search. The restricted branch groups the three patterns before adding
                    ' the group test.
                    Case "City"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where City Like '%" & strSearchText & "'" _
                                    & " or City Like '" & strSearchText & "%'" _
                                    & " or City Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where (City Like '%" & strSearchText & "'" _
                                    & " or City Like '" & strSearchText & "%'" _
                                    & " or City Like '%" & strSearchText & "%') And IFNULL(Assessee_Group,'') IN (" & strUserGroupList & ") " _
                                    & " "
                            End If

                        Else
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "   From TDS_AssesseeInfo " _
                                & " Where City Like '%" & strSearchText & "'" _
                                & " or City Like '" & strSearchText & "%'" _
                                & " or City Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    ' File number search, matched as text at any position.
                    Case "File No"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where File_No Like '%" & strSearchText & "'" _
                                    & " or File_No Like '" & strSearchText & "%'" _
                                    & " or File_No Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where (File_No Like '%" & strSearchText & "'" _
                                    & " or File_No Like '" & strSearchText & "%'" _
                                    & " or File_No Like '%" & strSearchText & "%') And IFNULL(Assessee_Group,'') IN (" & strUserGroupList & ")  " _
                                    & " "
                            End If

                        Else
                            tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "   From TDS_AssesseeInfo " _
                                & " Where File_No Like '%" & strSearchText & "'" _
                                & " or File_No Like '" & strSearchText & "%'" _
                                & " or File_No Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    ' Matches either mobile slot, the same as the other dialect's branch.
                    Case "Mobile No"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where MobileNo Like '%" & strSearchText & "'" _
                                    & " or MobileNo Like '" & strSearchText & "%'" _
                                    & " or MobileNo Like '%" & strSearchText & "%' " _
                                    & "  Or MobileNo2 Like '%" & strSearchText & "'" _
                                    & " or MobileNo2 Like '" & strSearchText & "%'" _
                                    & " or MobileNo2 Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where (MobileNo Like '%" & strSearchText & "'" _
                                    & " or MobileNo Like '" & strSearchText & "%'" _
                                    & " or MobileNo Like '%" & strSearchText & "%' " _
                                    & "  Or MobileNo2 Like '%" & strSearchText & "'" _
                                    & " or MobileNo2 Like '" & strSearchText & "%'" _
                                    & " or MobileNo2 Like '%" & strSearchText & "%') And IFNULL(Assessee_Group,'') IN (" & strUserGroupList & ") " _
                                    & " "
                            End If

                        Else
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "   From TDS_AssesseeInfo " _
                                & " Where MobileNo Like '%" & strSearchText & "'" _
                                & " or MobileNo Like '" & strSearchText & "%'" _
                                & " or MobileNo Like '%" & strSearchText & "%' " _
                                & "  Or MobileNo2 Like '%" & strSearchText & "'" _
                                & " or MobileNo2 Like '" & strSearchText & "%'" _
                                & " or MobileNo2 Like '%" & strSearchText & "%' " _
                                & " "
                        End If


                    ' Searches the AsdhaarNo column.
                    Case "Aadhaar No"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where AsdhaarNo Like '%" & strSearchText & "'" _
                                    & " or AsdhaarNo Like '" & strSearchText & "%'" _
                                    & " or AsdhaarNo Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where (AsdhaarNo Like '%" & strSearchText & "'" _
                                    & " or AsdhaarNo Like '" & strSearchText & "%'" _
                                    & " or AsdhaarNo Like '%" & strSearchText & "%') And IFNULL(Assessee_Group,'') IN (" & strUserGroupList & ") " _
                                    & " "
                            End If


                        Else
                            tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "   From TDS_AssesseeInfo " _
                                & " Where AsdhaarNo Like '%" & strSearchText & "'" _
                                & " or AsdhaarNo Like '" & strSearchText & "%'" _
                                & " or AsdhaarNo Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    ' Searches eMail and Email2, with the restricted form grouping all six terms.
                    Case "Email"
                        If blnEnablePasswordSecurity Then
                            If strUserGroupList = "" Or strUserGroupList = "All" Then
                                tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where eMail Like '%" & strSearchText & "'" _
                                    & " or eMail Like '" & strSearchText & "%'" _
                                    & " or eMail Like '%" & strSearchText & "%' " _
                                    & "  Or Email2 Like '%" & strSearchText & "'" _
                                    & " or Email2 Like '" & strSearchText & "%'" _
                                    & " or Email2 Like '%" & strSearchText & "%' " _
                                    & " "
                            Else
                                tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                    & "   From TDS_AssesseeInfo " _
                                    & " Where (eMail Like '%" & strSearchText & "'" _
                                    & " or eMail Like '" & strSearchText & "%'" _
                                    & " or eMail Like '%" & strSearchText & "%' " _
                                    & "  Or Email2 Like '%" & strSearchText & "'" _
                                    & " or Email2 Like '" & strSearchText & "%'" _
                                    & " or Email2 Like '%" & strSearchText & "%' ) And IFNULL(Assessee_Group,'') IN (" & strUserGroupList & ") " _
                                    & " "
                            End If

                        Else
                            tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2 " _
                                & "   From TDS_AssesseeInfo " _
                                & " Where eMail Like '%" & strSearchText & "'" _
                                & " or eMail Like '" & strSearchText & "%'" _
                                & " or eMail Like '%" & strSearchText & "%' " _
                                & "  Or Email2 Like '%" & strSearchText & "'" _
                                & " or Email2 Like '" & strSearchText & "%'" _
                                & " or Email2 Like '%" & strSearchText & "%' " _
                                & " "
                        End If

                    ' Unknown search field: exit before any query runs, leaving the list
                    ' untouched.
                    Case Else
                        Exit Sub
                End Select
            ElseIf Me.cboGroup.Text = "Mark for SMS" Then
                ' MySQL version of the Mark for SMS query. It requires MarkSMS =1 and the hide
                ' filter.
                If blnEnablePasswordSecurity Then
                    If strUserGroupList = "" Or strUserGroupList = "All" Then
                        tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                            & "   From TDS_AssesseeInfo Where " _
                            & "MarkSMS =1 And" & " " _
                            & "" & strfilterSQL & " "
                    Else
                        ' Adds the IFNULL permission test between the MarkSMS and hide conditions.
                        tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                            & "   From TDS_AssesseeInfo Where " _
                            & "MarkSMS =1 And IFNULL(Assessee_Group,'') IN (" & strUserGroupList & ")  And " _
                            & "" & strfilterSQL & " "
                    End If

                Else
                    tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                            & " From TDS_AssesseeInfo Where " _
                            & "MarkSMS =1 And" & " " _
                            & "" & strfilterSQL & " "
                End If

            Else
                ' Specific group on MySQL. The group, sub-group and category rules are the same as
                ' above, and no permission list is used.
                If Me.cboSubGroup.Text = "" Or Me.cboSubGroup.Text = "All" Then
                    If Me.cboCategory.Text = "" Or Me.cboCategory.Text = "All" Then
                        tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                                & " From TDS_AssesseeInfo" _
                                & " Where Assessee_Group ='" & strGroupText & "' And" & " " _
                                & "" & strfilterSQL & " "
                    Else
                        tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                                & " From TDS_AssesseeInfo" _
                                & " Where Assessee_Group ='" & strGroupText & "' And Category='" & strCategoryText & "' And " _
                                & "" & strfilterSQL & " "

                    End If
                Else
                    ' The sub-group is fixed. The category test is added only when the category is
                    ' neither empty nor All.
                    If Me.cboCategory.Text = "" Or Me.cboCategory.Text = "All" Then
                        tmpSQLStr = "Select  Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                              & " From TDS_AssesseeInfo" _
                              & " Where Assessee_Group ='" & strGroupText & "' And SubGroup = '" & strSubGroupText & "' And" & " " _
                              & "" & strfilterSQL & " "
                    Else
                        ' Group, sub-group and category all fixed.
                        tmpSQLStr = "Select Assessee_Name, BranchName, AssesseeNo,MarkSMS,MobileNo,MobileNo2" _
                              & " From TDS_AssesseeInfo" _
                              & " Where Assessee_Group ='" & strGroupText & "' And SubGroup = '" & strSubGroupText & "' And Category='" & strCategoryText & "' And" & " " _
                              & "" & strfilterSQL & " "
                    End If
                End If
            End If
        End If
        ' When the TAN box is ticked, the chosen query is narrowed to rows with a non-empty TAN.
        ' Rows with a null TAN are dropped too, because a comparison with null is not true.
        If chkTAN.Checked = True Then
            If tmpSQLStr.Contains("Where") Then
                ' Inserts " (" right after the first "Where" (the index plus 5 skips its five
                ' letters) and closes it at the end, so the existing condition is grouped before
                ' And TAN <> '' is added. Example: Where Category ='A' And (HideFlag...) becomes
                ' Where (Category ='A' And (HideFlag...)) And TAN <> ''. Without the grouping, a
                ' Filter search's OR chain would bypass the TAN test. IndexOf is case-sensitive,
                ' so the keyword must be written Where.
                tmpSQLStr = tmpSQLStr.Insert(tmpSQLStr.IndexOf("Where") + 5, " (") & ") And TAN <> '' "
            Else
                tmpSQLStr = tmpSQLStr & " Where TAN <> '' "
            End If
        End If
        ' With no query text there is nothing to run, so the sub exits and leaves the list as it
        ' is.
        If IsNothing(tmpSQLStr) Then Exit Sub
        ' The ordering is added last so it comes after any TAN condition. Each query is sorted by
        ' name, and the items are added in that order.
        tmpSQLStr = tmpSQLStr & " Order By Assessee_Name"
        ' GetTable runs the finished text. The result is checked for Nothing before anything on
        ' screen changes.
        tmpTable = GetTable(tmpSQLStr)
        If IsNothing(tmpTable) Then Exit Sub
        ' Clear removes both the items and the column headers, which is why the columns are
        ' recreated on every load. If no rows come back, the list is left with headers only.
        Me.lstList.Clear()

        ' Details view with full-row selection shows one line per assessee. Non-clickable headers
        ' keep the list in the order given by the SQL.
        Me.lstList.View = View.Details
        Me.lstList.FullRowSelect = True
        Me.lstList.HeaderStyle = ColumnHeaderStyle.Nonclickable
        ' The visible columns are the name at 300 pixels and the branch at 150, matching the first
        ' two subitems added below.
        Me.lstList.Columns.Add("Name", 300, HorizontalAlignment.Left)
        Me.lstList.Columns.Add("Branch", 150, HorizontalAlignment.Left)
        ' The AssesseeNo and MarkSMS columns have width 0. They are not visible, but they keep
        ' each row's number and SMS mark as subitems 2 and 3 of the item.
        Me.lstList.Columns.Add("AssesseeNo", 0, HorizontalAlignment.Left)
        Me.lstList.Columns.Add("MarkSMS", 0, HorizontalAlignment.Left)

        ' Index of the item to select after loading. It stays 0, the first row in name order,
        ' unless a newly added or modified assessee is found.
        Dim lnStartIndex As Integer = 0

        ' strMobileNumbers is a form-level field rebuilt on each load from every returned row,
        ' whether or not the row is marked for SMS.
        strMobileNumbers = ""
        ' Items are added in row order to a freshly cleared list, so lstList.Items(lnRecCount) is
        ' the item for row lnRecCount. The highlighting below relies on this.
        For lnRecCount = 0 To tmpTable.Rows.Count - 1
            ' IIf maps DBNull to an empty string for Branch, AssesseeNo and MarkSMS, so each
            ' subitem gets text. Assessee_Name is converted directly with ToString.
            lstList.Items.Add(New ListViewItem({tmpTable.Rows(lnRecCount).Item("Assessee_Name").ToString(),
                                                    IIf(IsDBNull(tmpTable.Rows(lnRecCount).Item("BranchName")), "", tmpTable.Rows(lnRecCount).Item("BranchName")).ToString(),
                                                    IIf(IsDBNull(tmpTable.Rows(lnRecCount).Item("AssesseeNo")), "", tmpTable.Rows(lnRecCount).Item("AssesseeNo")).ToString(),
                    IIf(IsDBNull(tmpTable.Rows(lnRecCount).Item("MarkSMS")), "", tmpTable.Rows(lnRecCount).Item("MarkSMS")).ToString()}))
            ' When blnAddNew is set, the numeric value of the row's number is compared with
            ' lnNewAssesseeNo. A null number gives Val("") = 0. If several rows match, the last
            ' one in the loop sets the index.
            If Val(IIf(IsDBNull(tmpTable.Rows(lnRecCount).Item("AssesseeNo")), "", tmpTable.Rows(lnRecCount).Item("AssesseeNo")).ToString) = lnNewAssesseeNo And blnAddNew = True Then
                lnStartIndex = lnRecCount
            End If
            ' The same test for the assessee being edited, against lnAssesseeNo when blnModify is
            ' set. If both flags are set, whichever matching row comes later in the loop decides
            ' the selection.
            If Val(IIf(IsDBNull(tmpTable.Rows(lnRecCount).Item("AssesseeNo")), "", tmpTable.Rows(lnRecCount).Item("AssesseeNo")).ToString) = lnAssesseeNo And blnModify = True Then
                lnStartIndex = lnRecCount
            End If
            ' Rows whose MarkSMS text has a numeric value of 1 are painted light blue (RGB 195,
            ' 225, 255). A null mark gives Val("") = 0 and no colour.
            If Val(IIf(IsDBNull(tmpTable.Rows(lnRecCount).Item("MarkSMS")), "", tmpTable.Rows(lnRecCount).Item("MarkSMS")).ToString) = 1 Then
                lstList.Items(lnRecCount).BackColor = Color.FromArgb(195, 225, 255)
            End If
            ' With mobile 1 enabled, the first number starts the list and later numbers are
            ' appended after a comma unless the text already contains them. Contains is a
            ' substring test, so an empty number is never appended, and a number that already
            ' occurs inside the list text is skipped.
            If blnUseMobile1ForSMS = True Then
                If strMobileNumbers = "" Then
                    ' If the first number is empty the list stays empty, and the next non-empty
                    ' number takes its place, so the list never starts with a comma.
                    strMobileNumbers = IIf(IsDBNull(tmpTable.Rows(lnRecCount).Item("MobileNo")), "", tmpTable.Rows(lnRecCount).Item("MobileNo")).ToString
                Else
                    ' Duplicates across rows are dropped. For example, two assessees who share 111
                    ' give a list of 111, not 111,111.
                    If strMobileNumbers.Contains(IIf(IsDBNull(tmpTable.Rows(lnRecCount).Item("MobileNo")), "", tmpTable.Rows(lnRecCount).Item("MobileNo")).ToString) = False Then
                        strMobileNumbers = strMobileNumbers & "," & IIf(IsDBNull(tmpTable.Rows(lnRecCount).Item("MobileNo")), "", tmpTable.Rows(lnRecCount).Item("MobileNo")).ToString
                    End If
                End If
            End If
            ' Mobile 2 is handled after mobile 1 for the same row. With both flags on, one row can
            ' add two numbers: a row holding 111 and 222 gives 111,222.
            If blnUseMobile2ForSMS = True Then
                If strMobileNumbers = "" Then
                    strMobileNumbers = IIf(IsDBNull(tmpTable.Rows(lnRecCount).Item("MobileNo2")), "", tmpTable.Rows(lnRecCount).Item("MobileNo2")).ToString
                Else
                    ' The same containment test as for mobile 1 is run against everything gathered
                    ' so far, including numbers from MobileNo.
                    If strMobileNumbers.Contains(IIf(IsDBNull(tmpTable.Rows(lnRecCount).Item("MobileNo2")), "", tmpTable.Rows(lnRecCount).Item("MobileNo2")).ToString) = False Then
                        strMobileNumbers = strMobileNumbers & "," & IIf(IsDBNull(tmpTable.Rows(lnRecCount).Item("MobileNo2")), "", tmpTable.Rows(lnRecCount).Item("MobileNo2")).ToString
                    End If
                End If
            End If
        Next lnRecCount

        ' Selection is only attempted when at least one item exists. lnStartIndex is then a valid
        ' index, because it is either 0 or a loop index.
        If lstList.Items.Count > 0 Then
            ' EnsureVisible scrolls the chosen item into view, so after an add or an edit the list
            ' opens on that record.
            lstList.Items(lnStartIndex).Selected = True
            lstList.Items(lnStartIndex).EnsureVisible()
        End If

        ' The label shows the number of rows returned, which equals the number of items added.
        lblNoOfAssessee.Text = "Assessee Count :" & tmpTable.Rows.Count.ToString
        lblNoOfAssessee.Visible = True
        ' lnAssesseeCount holds the same count in a form-level field.
        lnAssesseeCount = tmpTable.Rows.Count
        ' The import menu item is hidden once two or more assessees are listed. Nothing in this
        ' sub shows it again, so with fewer rows it keeps the visibility it already had.
        If lstList.Items.Count > 1 Then ImportMasterFromOldAccessDatabaseToolStripMenuItem.Visible = False
        ' The DataTable is released after its values have been copied into the list items.
        tmpTable.Dispose()
' The normal exit point, also used by the error handler through Resume.
ExitFnc:
        Exit Sub
ErrorFnc:
        ' Shows the procedure name and Err.Description in a message box.
        MsgBox("Error : frmAssesseeIndex - LoadAssesseeList :- " & vbCrLf & Err.Description)
        ' Resume ExitFnc clears the error state and leaves through the normal exit, so no
        ' exception reaches the caller.
        Resume ExitFnc
    End Sub

End Class
