' Rebuilds the assessee list in LstList from one SELECT over TDS_AssesseeInfo and then loads its
' rows. The query's shape comes from cboGroup, strSearchOn, txtSearch, cboSubGroup, cboCategory
' and the two TAN check boxes. blnIsMySql picks the SQL Server or MySQL variant, and
' GetGroupPermission adds a group restriction when blnEnablePasswordSecurity is set. GetTable runs
' the finished text, and the rows fill LstList, choose the row to select and build
' strMobileNumbers. blnAddNew, blnModify, lnNewAssesseeNo, lnAssesseeNo and the two mobile flags
' must be set before the call. The method writes strMobileNumbers, lnAssesseeCount and
' lblNoOfAssessee for other code to read.
Imports AldeTix.AddResidentialAddress
Imports AldeTix.AddPropertyIDNumber
Imports Microsoft
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports WebDriver
Imports MySql.Data.MySqlClient
Imports TPITTDSTools
Imports System.Data.OleDb
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports ICSharpCode
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip.ZipFile
Imports System.Security.Cryptography
Imports System.Data

Public Partial Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

#Region "user define Function /Sub Routine"

    ''' <summary>
    ''' Rebuilds LstList from TDS_AssesseeInfo using the form's group, sub-group, category,
    ''' search and TAN choices. It then selects the row of the assessee just added or edited and
    ''' collects mobile numbers into strMobileNumbers. It returns early, leaving the list
    ''' unchanged, when no query applies or the read fails.
    ''' </summary>
    Public Sub LoadAssesseeList()
        ' The table GetTable returns replaces this one before any row is read. It is disposed only
        ' on the full path that reaches the end of the method.
        Dim dtTemp As DataTable = New DataTable
        ' Declared without a value, so it is Nothing until a branch assigns it. Every branch of
        ' the Select Case below either assigns it or leaves through Exit Sub.
        Dim strQuery As String
        ' Holds what GetGroupPermission returns. The code below reads it in only three ways:
        ' empty, the word All, or text placed verbatim inside an IN (...) list.
        Dim strPermission As String = ""

        ' Without password security strPermission stays "". Every branch below treats that the
        ' same as "All".
        If blnEnablePasswordSecurity Then
            ' Called once per load, before any query text is built, so every permission-restricted
            ' branch below sees the same value.
            strPermission = GetGroupPermission()
        End If

        ' Shared visibility test: a row is listed only when HideFlag is null or 0. The All,
        ' Mark for SMS and group branches include it directly. The Filter branch gets it later
        ' through the Where rewrite.
        Dim strHideFlagAssessee As String = "(HideFlag is null or HideFlag=0)"

        ' Escapes a value for use inside a single-quoted SQL literal. Quotes are doubled on
        ' both servers, so O'Neil becomes O''Neil. On MySQL a backslash is doubled too, so a\b
        ' becomes a\\b. This is needed because MySQL's default mode reads a backslash as an
        ' escape inside string literals, and a trailing backslash would swallow the closing
        ' quote. The LIKE wildcards % and _ are not touched, so a % or _ typed into the search
        ' box acts as a wildcard.
        Dim SqlText As Func(Of String, String) = Function(strValue As String)
                                                     ' Runs before the quote doubling. The two Replace
                                                     ' calls touch different characters, so their order
                                                     ' does not change the result.
                                                     If blnIsMySql Then strValue = strValue.Replace("\", "\\")
                                                     ' Example: the input a'b\ becomes a''b\\ on MySQL
                                                     ' and a''b\ on SQL Server, where a backslash has no
                                                     ' escape meaning inside a literal.
                                                     Return strValue.Replace("'", "''")
                                                 End Function
        ' Escaped once and reused in every LIKE pattern below. With an empty search box the
        ' patterns become '%' and '%%'. These match every row where the searched column is not
        ' null.
        Dim strSearchText As String = SqlText(txtSearch.Text)

        ' Row index into dtTemp. Items are added in the same order, so it is also the index into
        ' LstList.Items.
        Dim I As Integer
        ' Index of the row to select after loading. It stays 0, the first row, unless the
        ' added or modified assessee is found.
        Dim lnPosNo As Integer = 0
        ' The SQL Server and MySQL branches build the same queries except for the null
        ' function. SQL Server uses Isnull here and MySQL uses IFNULL below, because MySQL's
        ' ISNULL takes one argument and returns a flag.
        If blnIsMySql = False Then
            ' cboGroup.Text picks the query shape: "All", "Filter", "Mark for SMS", or any
            ' other text, which is taken as a single group name.
            Select Case cboGroup.Text
                ' The All view never reads cboSubGroup. Only the category and, with security on,
                ' the permission list narrow it.
                Case "All"
                    ' A category of "" or "All" adds no category condition.
                    If (cboCategory.Text = "" Or cboCategory.Text = "All") Then
                        ' Security decides whether strPermission is read at all. When security is
                        ' off, GetGroupPermission was never called and strPermission is still
                        ' empty.
                        If blnEnablePasswordSecurity Then
                            ' With security on, an empty or "All" permission means no group
                            ' restriction, giving the same query as with security off.
                            If strPermission = "" Or strPermission = "All" Then
                                ' Example of the final text with no TAN box checked: Select ...
                                ' From TDS_AssesseeInfo Where (HideFlag is null or HideFlag=0)
                                ' Order By Assessee_Name.
                                strQuery = "Select  Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo,MarkSMS,MobileNo,MobileNo2 " &
                                           "From TDS_AssesseeInfo Where " & strHideFlagAssessee & " "
                            Else
                                ' strPermission is placed inside IN (...) as it stands, so
                                ' GetGroupPermission must return a ready comma-separated list
                                ' of quoted literals such as 'G1','G2'. Isnull maps a null
                                ' group to '', so ungrouped assessees match only when '' is in
                                ' that list.
                                strQuery = "Select  Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo,MarkSMS,MobileNo,MobileNo2 " &
                                           "From TDS_AssesseeInfo Where Isnull(Assessee_Group,'') IN (" & strPermission & ") And " & strHideFlagAssessee & " "
                            End If
                        Else
                            ' Same text as the unrestricted query above apart from spacing. The
                            ' missing trailing space does no harm, because every fragment appended
                            ' later starts with a space.
                            strQuery = "Select Assessee_Name, " &
                                       "BranchName, " &
                                       "AssesseeNo,MarkSMS,MobileNo,MobileNo2 " &
                                       "From TDS_AssesseeInfo Where " & strHideFlagAssessee & ""
                        End If


                    Else
                        ' A category is chosen: only that category is listed, still limited by
                        ' the permission list when security is on.
                        If blnEnablePasswordSecurity Then
                            ' A category is chosen and the permission is open. Only the escaped
                            ' category text and the hide test limit the rows.
                            If strPermission = "" Or strPermission = "All" Then
                                ' Category is compared with =, not LIKE, so a % or _ in the
                                ' category text is matched as a plain character. Example: Trade's
                                ' gives Category ='Trade''s'.
                                strQuery = "Select Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo,MarkSMS,MobileNo,MobileNo2  " &
                                           "From TDS_AssesseeInfo Where Category ='" & SqlText(cboCategory.Text) & "' And " & strHideFlagAssessee & ""
                            Else
                                ' All three conditions are joined by AND alone, so no parentheses
                                ' are needed, unlike the Filter variants. Example with permission
                                ' 'G1': Where Category ='X' And Isnull(Assessee_Group,'') IN
                                ' ('G1') And (HideFlag is null or HideFlag=0).
                                strQuery = "Select  Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo,MarkSMS,MobileNo,MobileNo2  " &
                                           "From TDS_AssesseeInfo Where Category ='" & SqlText(cboCategory.Text) & "' And Isnull(Assessee_Group,'') IN (" & strPermission & ")" & " And " & strHideFlagAssessee & ""
                            End If
                        Else
                            ' Security off gives text identical to the open-permission query
                            ' above, so every assessee in the category is listed whatever their
                            ' group.
                            strQuery = "Select Assessee_Name, " &
                                        "BranchName, " &
                                        "AssesseeNo,MarkSMS,MobileNo,MobileNo2  " &
                                        "From TDS_AssesseeInfo Where Category ='" & SqlText(cboCategory.Text) & "' And " & strHideFlagAssessee & ""
                        End If


                    End If


                ' Searches one column, chosen by strSearchOn. Only the permission-restricted
                ' variants put parentheses around the LIKE alternatives here. The hide test
                ' and the outer parentheses for every variant are added after this Select.
                Case "Filter"
                    ' strSearchOn must hold one of the ten names used as Case labels below.
                    ' cboCategory and cboSubGroup play no part in a Filter search.
                    Select Case strSearchOn
                        ' PAN search. The column is matched as text, so typing only part of a PAN
                        ' lists every PAN that contains that part.
                        Case "PAN"
                            ' Every search field below repeats this three-way split: security on
                            ' with open permission, security on with a group list, and security
                            ' off.
                            If blnEnablePasswordSecurity Then
                                ' An open permission gives the same WHERE text as security off.
                                If strPermission = "" Or strPermission = "All" Then
                                    ' The three patterns '%x', 'x%' and '%x%' together match
                                    ' exactly what '%x%' matches alone: any value that
                                    ' contains the search text.
                                    strQuery = "Select Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2  " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where PAN Like '%" & strSearchText & "' or PAN Like '" & strSearchText & "%' or PAN Like '%" & strSearchText & "%'  "
                                Else
                                    ' The parentheses keep the OR chain together so the group
                                    ' restriction applies to every alternative. Without them
                                    ' AND would bind only to the last LIKE.
                                    strQuery = "Select Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2  " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where (PAN Like '%" & strSearchText & "' or PAN Like '" & strSearchText & "%' or PAN Like '%" & strSearchText & "%')  And Isnull(Assessee_Group,'') IN (" & strPermission & ") "
                                End If
                            Else
                                ' Example after the Where rewrite and Order By, search text AB:
                                ' Where (HideFlag is null or HideFlag=0) And (PAN Like '%AB' or
                                ' PAN Like 'AB%' or PAN Like '%AB%'  ) Order By Assessee_Name.
                                strQuery = "Select Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2  " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where PAN Like '%" & strSearchText & "' or PAN Like '" & strSearchText & "%' or PAN Like '%" & strSearchText & "%'  "
                            End If


                        ' TAN search over the TAN column. chkTAN and chkNoTAN add their own TAN
                        ' tests later. With chkNoTAN also checked, only an empty search text can
                        ' list anything, because TAN = '' never contains non-empty text.
                        Case "TAN"
                            ' Security switch for the TAN search, with the same three outcomes as
                            ' PAN.
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' The space before the comma after AssesseeNo is accepted by
                                    ' SQL. The result column is still named AssesseeNo, which the
                                    ' row loop reads by name.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo ,MarkSMS,MobileNo,MobileNo2  " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where TAN Like '%" & strSearchText & "' or TAN Like '" & strSearchText & "%' or TAN Like '%" & strSearchText & "%'  "
                                Else
                                    ' Example with permission list 'G1' after the rewrite: Where
                                    ' (HideFlag is null or HideFlag=0) And ((TAN Like ... ) And
                                    ' Isnull(Assessee_Group,'') IN ('G1') ).
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo ,MarkSMS,MobileNo,MobileNo2  " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where (TAN Like '%" & strSearchText & "' or TAN Like '" & strSearchText & "%' or TAN Like '%" & strSearchText & "%')  And Isnull(Assessee_Group,'') IN (" & strPermission & ") "
                                End If
                            Else
                                ' Security off: no group test, so every visible assessee whose TAN
                                ' contains the text is listed.
                                strQuery = "Select Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo ,MarkSMS,MobileNo,MobileNo2  " &
                                           " From TDS_AssesseeInfo  " &
                                           "Where TAN Like '%" & strSearchText & "' or TAN Like '" & strSearchText & "%' or TAN Like '%" & strSearchText & "%'  "
                            End If


                        ' Name search over Assessee_Name. Whether a match ignores letter case
                        ' depends on the column's collation on the server, not on this code.
                        Case "Name"
                            If blnEnablePasswordSecurity Then
                                ' Open permission here gives the same text as the security-off
                                ' branch further down.
                                If strPermission = "" Or strPermission = "All" Then
                                    ' Example: search text ltd matches an Assessee_Name of ABC Ltd
                                    ' through '%ltd%' under a case-insensitive collation.
                                    strQuery = "Select Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where Assessee_Name Like '%" & strSearchText &
                                               "' or Assessee_Name Like '" & strSearchText & "%' or Assessee_Name Like '%" & strSearchText &
                                               "%'  "
                                Else
                                    ' Group-restricted Name search. The parenthesis before And
                                    ' keeps the IN test outside the OR chain, so it limits every
                                    ' LIKE term.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where (Assessee_Name Like '%" & strSearchText & "' or Assessee_Name Like '" & strSearchText & "%' or Assessee_Name Like '%" & strSearchText & "%') And Isnull(Assessee_Group,'') IN (" & strPermission & ") "

                                End If
                            Else
                                ' Security off: same text as the open-permission Name query.
                                strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where Assessee_Name Like '%" & strSearchText &
                                               "' or Assessee_Name Like '" & strSearchText & "%' or Assessee_Name Like '%" & strSearchText &
                                               "%'  "
                            End If


                        ' The Office Name choice searches the Office_Name column.
                        Case "Office Name"
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' A null Office_Name fails every LIKE, so an assessee with no
                                    ' office name is never found through this field.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where Office_Name Like '%" & strSearchText &
                                               "' or Office_Name Like '" & strSearchText & "%' or Office_Name Like '%" & strSearchText &
                                               "%'  "
                                Else
                                    ' Group-restricted Office_Name search. After the rewrite, the
                                    ' hide test, the LIKE group and the IN list are all joined by
                                    ' AND.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where (Office_Name Like '%" & strSearchText &
                                               "' or Office_Name Like '" & strSearchText & "%' or Office_Name Like '%" & strSearchText &
                                               "%')  And Isnull(Assessee_Group,'') IN (" & strPermission & ") "

                                End If
                            Else
                                ' Security off variant of the Office_Name search.
                                strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where Office_Name Like '%" & strSearchText &
                                               "' or Office_Name Like '" & strSearchText & "%' or Office_Name Like '%" & strSearchText &
                                               "%'  "
                            End If


                        ' A match in any one of Address1 to Address4 lists the assessee.
                        Case "Address"
                            ' Security switch for the four-column address search.
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' Twelve LIKE terms, three per column, joined by OR. After the
                                    ' Where rewrite they all sit inside one pair of parentheses,
                                    ' so the hide test limits each of them.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo ,MarkSMS,MobileNo,MobileNo2  " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where Address1 Like '%" & strSearchText &
                                               "' or Address1 Like '" & strSearchText & "%' or Address1 Like '%" & strSearchText &
                                               "%' " &
                                               " Or Address2 Like '%" & strSearchText &
                                               "' or Address2 Like '" & strSearchText & "%' or Address2 Like '%" & strSearchText &
                                               "%' " &
                                               " Or Address3 Like '%" & strSearchText &
                                               "' or Address3 Like '" & strSearchText & "%' or Address3 Like '%" & strSearchText &
                                               "%' " &
                                               " Or Address4 Like '%" & strSearchText &
                                               "' or Address4 Like '" & strSearchText & "%' or Address4 Like '%" & strSearchText &
                                               "%' " &
                                               " "
                                Else
                                    ' The parenthesis after Where and the one before And enclose
                                    ' all twelve terms, so the group list limits a match in any
                                    ' address column.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo ,MarkSMS,MobileNo,MobileNo2  " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where (Address1 Like '%" & strSearchText &
                                               "' or Address1 Like '" & strSearchText & "%' or Address1 Like '%" & strSearchText &
                                               "%' " &
                                               " Or Address2 Like '%" & strSearchText &
                                               "' or Address2 Like '" & strSearchText & "%' or Address2 Like '%" & strSearchText &
                                               "%' " &
                                               " Or Address3 Like '%" & strSearchText &
                                               "' or Address3 Like '" & strSearchText & "%' or Address3 Like '%" & strSearchText &
                                               "%' " &
                                               " Or Address4 Like '%" & strSearchText &
                                               "' or Address4 Like '" & strSearchText & "%' or Address4 Like '%" & strSearchText &
                                               "%') And Isnull(Assessee_Group,'') IN (" & strPermission & ") "
                                End If
                            Else
                                ' Security off: any of Address1 to Address4 containing the text
                                ' lists the assessee.
                                strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo ,MarkSMS,MobileNo,MobileNo2  " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where Address1 Like '%" & strSearchText &
                                               "' or Address1 Like '" & strSearchText & "%' or Address1 Like '%" & strSearchText &
                                               "%' " &
                                               " Or Address2 Like '%" & strSearchText &
                                               "' or Address2 Like '" & strSearchText & "%' or Address2 Like '%" & strSearchText &
                                               "%' " &
                                               " Or Address3 Like '%" & strSearchText &
                                               "' or Address3 Like '" & strSearchText & "%' or Address3 Like '%" & strSearchText &
                                               "%' " &
                                               " Or Address4 Like '%" & strSearchText &
                                               "' or Address4 Like '" & strSearchText & "%' or Address4 Like '%" & strSearchText &
                                               "%' " &
                                               " "
                            End If


                        ' City search over the single City column.
                        Case "City"
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' Example: search text pur matches a City of Jaipur through
                                    ' '%pur'.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where City Like '%" & strSearchText &
                                               "' or City Like '" & strSearchText & "%' or City Like '%" & strSearchText &
                                               "%'  "
                                Else
                                    ' Group-restricted City search. The IN test sits outside the
                                    ' parentheses, so it applies to all three LIKE terms.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where (City Like '%" & strSearchText &
                                               "' or City Like '" & strSearchText & "%' or City Like '%" & strSearchText &
                                               "%') And Isnull(Assessee_Group,'') IN (" & strPermission & ")  "
                                End If

                            Else
                                ' Security off variant of the City search.
                                strQuery = "Select  Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                           " From TDS_AssesseeInfo  " &
                                           "Where City Like '%" & strSearchText &
                                           "' or City Like '" & strSearchText & "%' or City Like '%" & strSearchText &
                                           "%'  "
                            End If


                        ' The File No choice searches the File_No column. It is matched as text,
                        ' so 12 also matches 112 and 120.
                        Case "File No"
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' Open permission gives the same text as security off.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where File_No Like '%" & strSearchText &
                                               "' or File_No Like '" & strSearchText & "%' or File_No Like '%" & strSearchText &
                                               "%'  "

                                Else
                                    ' Group-restricted File_No search, built the same way as the
                                    ' other restricted searches.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where (File_No Like '%" & strSearchText &
                                               "' or File_No Like '" & strSearchText & "%' or File_No Like '%" & strSearchText &
                                               "%') And Isnull(Assessee_Group,'') IN (" & strPermission & ")   "
                                End If
                            Else
                                ' Security off variant of the File_No search.
                                strQuery = "Select Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                           " From TDS_AssesseeInfo  " &
                                           "Where File_No Like '%" & strSearchText &
                                           "' or File_No Like '" & strSearchText & "%' or File_No Like '%" & strSearchText &
                                           "%'  "
                            End If


                        ' Searches both MobileNo and MobileNo2; a match in either lists the
                        ' assessee.
                        Case "Mobile No" 'Search On Mobile No
                            ' Security switch for the two-column mobile search.
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' Example: search 987 lists a row whose MobileNo is null and
                                    ' whose MobileNo2 contains 987, because the OR needs only one
                                    ' column to match.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where MobileNo Like '%" & strSearchText &
                                               "' or MobileNo Like '" & strSearchText & "%' or MobileNo Like '%" & strSearchText &
                                               "%' " &
                                               " Or MobileNo2 Like '%" & strSearchText &
                                               "' or MobileNo2 Like '" & strSearchText & "%' or MobileNo2 Like '%" & strSearchText &
                                               "%'  "
                                Else
                                    ' Group-restricted mobile search. Six LIKE terms share one
                                    ' pair of parentheses before the IN test.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where (MobileNo Like '%" & strSearchText &
                                               "' or MobileNo Like '" & strSearchText & "%' or MobileNo Like '%" & strSearchText &
                                               "%' " &
                                               " Or MobileNo2 Like '%" & strSearchText &
                                               "' or MobileNo2 Like '" & strSearchText & "%' or MobileNo2 Like '%" & strSearchText &
                                               "%') And Isnull(Assessee_Group,'') IN (" & strPermission & ")  "
                                End If
                            Else
                                ' Security off variant of the mobile search.
                                strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where MobileNo Like '%" & strSearchText &
                                               "' or MobileNo Like '" & strSearchText & "%' or MobileNo Like '%" & strSearchText &
                                               "%' " &
                                               " Or MobileNo2 Like '%" & strSearchText &
                                               "' or MobileNo2 Like '" & strSearchText & "%' or MobileNo2 Like '%" & strSearchText &
                                               "%'  "
                            End If

                        ' Searches the AsdhaarNo column.
                        Case "Aadhaar No"
                            ' Security switch for the Aadhaar search.
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' The Case label is Aadhaar No, but the column searched is
                                    ' AsdhaarNo, as written in every Aadhaar branch.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where AsdhaarNo Like '%" & strSearchText &
                                               "' or AsdhaarNo Like '" & strSearchText & "%' or AsdhaarNo Like '%" & strSearchText &
                                               "%'  "
                                Else
                                    ' Group-restricted AsdhaarNo search.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where (AsdhaarNo Like '%" & strSearchText &
                                               "' or AsdhaarNo Like '" & strSearchText & "%' or AsdhaarNo Like '%" & strSearchText &
                                               "%') And Isnull(Assessee_Group,'') IN (" & strPermission & ")  "
                                End If
                            Else
                                ' Security off variant of the AsdhaarNo search.
                                strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where AsdhaarNo Like '%" & strSearchText &
                                               "' or AsdhaarNo Like '" & strSearchText & "%' or AsdhaarNo Like '%" & strSearchText &
                                               "%'  "
                            End If

                        ' Searches both eMail and Email2; a match in either lists the
                        ' assessee.
                        Case "Email"
                            ' Security switch for the two-column email search.
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' Example: search text gmail matches either eMail or Email2
                                    ' containing gmail. A null in one column does not stop a match
                                    ' in the other.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where eMail Like '%" & strSearchText &
                                               "' or eMail Like '" & strSearchText & "%' or eMail Like '%" & strSearchText &
                                               "%' " &
                                               " Or Email2 Like '%" & strSearchText &
                                               "' or Email2 Like '" & strSearchText & "%' or Email2 Like '%" & strSearchText &
                                               "%'  "
                                Else
                                    ' Group-restricted email search. The space before the closing
                                    ' parenthesis does not change the condition.
                                    strQuery = "Select Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where (eMail Like '%" & strSearchText &
                                               "' or eMail Like '" & strSearchText & "%' or eMail Like '%" & strSearchText &
                                               "%' " &
                                               " Or Email2 Like '%" & strSearchText &
                                               "' or Email2 Like '" & strSearchText & "%' or Email2 Like '%" & strSearchText &
                                               "%' ) And Isnull(Assessee_Group,'') IN (" & strPermission & ")  "
                                End If
                            Else
                                ' Security off variant of the email search.
                                strQuery = "Select Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                           " From TDS_AssesseeInfo  " &
                                           "Where eMail Like '%" & strSearchText &
                                           "' or eMail Like '" & strSearchText & "%' or eMail Like '%" & strSearchText &
                                           "%' " &
                                           " Or Email2 Like '%" & strSearchText &
                                           "' or Email2 Like '" & strSearchText & "%' or Email2 Like '%" & strSearchText &
                                           "%'  "
                            End If
                        ' For an unknown search field the method returns before the list is
                        ' cleared, so the previous results and count stay on screen.
                        Case Else
                            ' Reached only when strSearchOn matches none of the ten labels, for
                            ' example when it is empty.
                            Exit Sub
                    End Select

                ' Lists only rows with MarkSMS = 1; rows where it is null or 0 are left out.
                Case "Mark for SMS"
                    ' Security switch for the SMS-marked view. cboCategory and cboSubGroup are not
                    ' read here.
                    If blnEnablePasswordSecurity Then
                        If strPermission = "" Or strPermission = "All" Then
                            ' Example of the final text: Select ... Where MarkSMS =1 And (HideFlag
                            ' is null or HideFlag=0) Order By Assessee_Name.
                            strQuery = "Select  Assessee_Name, " &
                                       "BranchName, " &
                                       "AssesseeNo,MarkSMS,MobileNo,MobileNo2  " &
                                       " From TDS_AssesseeInfo Where MarkSMS =1 And " & strHideFlagAssessee & ""
                        Else
                            ' Puts the permission IN list between the MarkSMS test and the hide
                            ' test. All three are joined by AND.
                            strQuery = "Select  Assessee_Name, " &
                                       "BranchName, " &
                                       "AssesseeNo,MarkSMS,MobileNo,MobileNo2  " &
                                       " From TDS_AssesseeInfo Where MarkSMS =1 And Isnull(Assessee_Group,'') IN (" & strPermission & ")  And " & strHideFlagAssessee & ""
                        End If
                    Else
                        ' Security off: same condition as the open-permission case.
                        strQuery = "Select  Assessee_Name, " &
                                       "BranchName, " &
                                       "AssesseeNo,MarkSMS,MobileNo,MobileNo2 " &
                                       "From TDS_AssesseeInfo Where MarkSMS =1 And " & strHideFlagAssessee & ""
                    End If

                ' Any other text is taken as a group name. SubGroup and Category each add a
                ' condition unless they are "" or "All". The permission list is not applied in
                ' this branch; the chosen group alone limits the rows.
                Case Else
                    ' A sub-group of "" or "All" adds no SubGroup condition.
                    If cboSubGroup.Text = "" Or cboSubGroup.Text = "All" Then
                        ' Category test inside the group view. A cboCategory of '' or All adds
                        ' nothing.
                        If cboCategory.Text = "" Or cboCategory.Text = "All" Then
                            ' Example: group Sales gives Where Assessee_Group ='Sales' And
                            ' (HideFlag is null or HideFlag=0). Assessee_Group is compared
                            ' directly, so a null group never matches here.
                            strQuery = "Select  Assessee_Name, " &
                                       "BranchName, " &
                                       "AssesseeNo,MarkSMS,MobileNo,MobileNo2 From TDS_AssesseeInfo Where Assessee_Group ='" & SqlText(cboGroup.Text) &
                                       "' And " & strHideFlagAssessee & ""
                        Else
                            ' Example: group Sales with category Retail gives Where Assessee_Group
                            ' ='Sales' And Category='Retail' And (HideFlag is null or HideFlag=0).
                            strQuery = "Select  Assessee_Name, " &
                                       "BranchName, " &
                                       "AssesseeNo,MarkSMS,MobileNo,MobileNo2 From TDS_AssesseeInfo Where Assessee_Group ='" & SqlText(cboGroup.Text) &
                                       "' And Category='" & SqlText(cboCategory.Text) & "' And " & strHideFlagAssessee & ""
                        End If
                    Else
                        ' A sub-group is chosen, so the condition covers both the group and
                        ' SubGroup.
                        If cboCategory.Text = "" Or cboCategory.Text = "All" Then
                            ' SubGroup is compared with =, so once a sub-group is chosen, rows
                            ' with a null SubGroup are left out.
                            strQuery = "Select  Assessee_Name, " &
                                       "BranchName, " &
                                       "AssesseeNo,MarkSMS,MobileNo,MobileNo2 From TDS_AssesseeInfo Where Assessee_Group ='" & SqlText(cboGroup.Text) &
                                       "' And SubGroup = '" & SqlText(cboSubGroup.Text) & "' And " & strHideFlagAssessee & ""
                        Else
                            ' Group, sub-group and category narrow the list together, all joined
                            ' by AND.
                            strQuery = "Select Assessee_Name, " &
                                       "BranchName, " &
                                       "AssesseeNo,MarkSMS,MobileNo,MobileNo2 From TDS_AssesseeInfo Where Assessee_Group ='" & SqlText(cboGroup.Text) &
                                       "' And SubGroup = '" & SqlText(cboSubGroup.Text) & "' And Category='" & SqlText(cboCategory.Text) & "' And " & strHideFlagAssessee & ""
                        End If

                    End If

            End Select
        Else
            ' Same choices as the SQL Server branch above, using IFNULL for the group test.
            Select Case cboGroup.Text
                ' MySQL All view, with the same decisions as the SQL Server All case.
                Case "All"
                    ' No category condition when cboCategory is '' or All.
                    If (cboCategory.Text = "" Or cboCategory.Text = "All") Then
                        ' Security switch. With security off, strPermission is empty and is never
                        ' read here.
                        If blnEnablePasswordSecurity Then
                            If strPermission = "" Or strPermission = "All" Then
                                ' Same text as the SQL Server version. No null function is needed
                                ' when the group is not tested.
                                strQuery = "Select  Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo,MarkSMS,MobileNo,MobileNo2 " &
                                           "From TDS_AssesseeInfo Where " & strHideFlagAssessee & " "
                            Else
                                ' MySQL form of the group test. IFNULL takes two arguments and
                                ' returns the second when the first is null.
                                strQuery = "Select  Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo,MarkSMS,MobileNo,MobileNo2 " &
                                           "From TDS_AssesseeInfo Where IFNULL(Assessee_Group,'') IN (" & strPermission & ") And " & strHideFlagAssessee & "  "
                            End If
                        Else
                            ' Security off: only the hide test applies.
                            strQuery = "Select Assessee_Name, " &
                                            "BranchName, " &
                                            "AssesseeNo,MarkSMS,MobileNo,MobileNo2 " &
                                            "From TDS_AssesseeInfo Where " & strHideFlagAssessee & " "
                        End If
                    Else
                        If blnEnablePasswordSecurity Then
                            If strPermission = "" Or strPermission = "All" Then
                                ' A category is chosen and the permission is open. The text
                                ' matches the SQL Server version.
                                strQuery = "Select Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo,MarkSMS,MobileNo,MobileNo2  From TDS_AssesseeInfo Where Category ='" & SqlText(cboCategory.Text) &
                                           "' And " & strHideFlagAssessee & " "
                            Else
                                ' Category, permission list and hide test are all joined by AND,
                                ' so no parentheses are needed.
                                strQuery = "Select  Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo,MarkSMS,MobileNo,MobileNo2  From TDS_AssesseeInfo Where Category ='" & SqlText(cboCategory.Text) &
                                           "' And IFNULL(Assessee_Group,'') IN (" & strPermission & ") And " & strHideFlagAssessee & " "
                            End If
                        Else
                            ' Security off: category and hide test only.
                            strQuery = "Select Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo,MarkSMS,MobileNo,MobileNo2  From TDS_AssesseeInfo Where Category ='" & SqlText(cboCategory.Text) &
                                           "' And " & strHideFlagAssessee & " "
                        End If
                    End If

                ' Same as the SQL Server Filter branch. The hide test and the outer
                ' parentheses are added by the Where rewrite below.
                Case "Filter"
                    ' strSearchOn is checked against the same ten labels as on SQL Server.
                    Select Case strSearchOn
                        ' PAN search on MySQL.
                        Case "PAN"
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' Where follows From TDS_AssesseeInfo in the same literal. The
                                    ' two spaces before it keep the " Where " pattern that the
                                    ' rewrite looks for.
                                    strQuery = "Select Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2  " &
                                               "From TDS_AssesseeInfo  Where PAN Like '%" &
                                               strSearchText &
                                               "' or PAN Like '" & strSearchText & "%' or PAN Like '%" & strSearchText &
                                               "%'  "
                                Else
                                    ' Parentheses group the LIKE alternatives so the IFNULL
                                    ' group restriction applies to all of them.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2 " &
                                               " From TDS_AssesseeInfo  " &
                                               "Where (PAN Like '%" & strSearchText &
                                           "' or PAN Like '" & strSearchText & "%' or PAN Like '%" & strSearchText &
                                               "%')  And IFNULL(Assessee_Group,'') IN (" & strPermission & ") "
                                End If
                            Else
                                ' Here From and Where are in separate literals. The trailing
                                ' spaces of the From literal keep the " Where " pattern.
                                strQuery = "Select Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2  " &
                                              "From TDS_AssesseeInfo  " &
                                               "Where PAN Like '%" & strSearchText &
                                              "' or PAN Like '" & strSearchText & "%' or PAN Like '%" & strSearchText &
                                              "%'  "
                            End If

                        ' TAN search on MySQL.
                        Case "TAN"
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' Open permission gives the same text as security off.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo ,MarkSMS,MobileNo,MobileNo2  " &
                                               "From TDS_AssesseeInfo  " &
                                               "Where TAN Like '%" & strSearchText &
                                           "' or TAN Like '" & strSearchText & "%' or TAN Like '%" & strSearchText &
                                               "%'  "
                                Else
                                    ' Group-restricted TAN search with IFNULL.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo ,MarkSMS,MobileNo,MobileNo2  " &
                                               "From TDS_AssesseeInfo  " &
                                               "Where (TAN Like '%" & strSearchText &
                                           "' or TAN Like '" & strSearchText & "%' or TAN Like '%" & strSearchText &
                                               "%')  And IFNULL(Assessee_Group,'') IN (" & strPermission & ") "

                                End If
                            Else
                                ' Security off variant of the TAN search.
                                strQuery = "Select Assessee_Name, " &
                                                "BranchName, " &
                                                "AssesseeNo ,MarkSMS,MobileNo,MobileNo2  " &
                                                "From TDS_AssesseeInfo  " &
                                                "Where TAN Like '%" & strSearchText &
                                           "' or TAN Like '" & strSearchText & "%' or TAN Like '%" & strSearchText &
                                               "%'  "
                            End If

                        ' Name search on MySQL. Case sensitivity again follows the column
                        ' collation.
                        Case "Name"
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' Open permission: the LIKE chain alone, with the hide test
                                    ' added by the rewrite.
                                    strQuery = "Select Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               "From TDS_AssesseeInfo  Where Assessee_Name Like '%" & strSearchText &
                                               "' or Assessee_Name Like '" & strSearchText & "%' or Assessee_Name Like '%" & strSearchText &
                                               "%'  "
                                Else
                                    ' Group-restricted Name search. The IN list sits outside the
                                    ' parentheses.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               "From TDS_AssesseeInfo  Where (Assessee_Name Like '%" & strSearchText &
                                               "' or Assessee_Name Like '" & strSearchText & "%' or Assessee_Name Like '%" & strSearchText &
                                               "%') And IFNULL(Assessee_Group,'') IN (" & strPermission & ") "
                                End If
                            Else
                                ' Security off variant of the Name search.
                                strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               "From TDS_AssesseeInfo  Where Assessee_Name Like '%" & strSearchText &
                                               "' or Assessee_Name Like '" & strSearchText & "%' or Assessee_Name Like '%" & strSearchText &
                                               "%'  "
                            End If

                        ' Office_Name search on MySQL.
                        Case "Office Name"
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' Open permission: same text as security off.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               "From TDS_AssesseeInfo  Where Office_Name Like '%" & strSearchText &
                                               "' or Office_Name Like '" & strSearchText & "%' or Office_Name Like '%" & strSearchText &
                                               "%'  "
                                Else
                                    ' Group-restricted Office_Name search with IFNULL.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               "From TDS_AssesseeInfo  Where (Office_Name Like '%" & strSearchText &
                                               "' or Office_Name Like '" & strSearchText & "%' or Office_Name Like '%" & strSearchText &
                                               "%')  And IFNULL(Assessee_Group,'') IN (" & strPermission & ") "
                                End If
                            Else
                                ' Security off variant of the Office_Name search.
                                strQuery = "Select  Assessee_Name, " &
                                            "BranchName, " &
                                            "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                            "From TDS_AssesseeInfo  Where Office_Name Like '%" & strSearchText &
                                            "' or Office_Name Like '" & strSearchText & "%' or Office_Name Like '%" & strSearchText &
                                            "%'  "
                            End If


                        ' Address search over four columns on MySQL.
                        Case "Address"
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' Twelve LIKE terms joined by OR. The rewrite wraps them in
                                    ' parentheses so the hide test covers each one.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo ,MarkSMS,MobileNo,MobileNo2  " &
                                               "From TDS_AssesseeInfo  " &
                                               "Where Address1 Like '%" & strSearchText &
                                               "' or Address1 Like '" & strSearchText & "%' or Address1 Like '%" & strSearchText & "%' " &
                                               " Or Address2 Like '%" & strSearchText &
                                               "' or Address2 Like '" & strSearchText & "%' or Address2 Like '%" & strSearchText & "%' " &
                                               " Or Address3 Like '%" & strSearchText &
                                               "' or Address3 Like '" & strSearchText & "%' or Address3 Like '%" & strSearchText & "%' " &
                                               " Or Address4 Like '%" & strSearchText &
                                               "' or Address4 Like '" & strSearchText & "%' or Address4 Like '%" & strSearchText &
                                               "%'  "
                                Else
                                    ' The group list follows the closing parenthesis, so it limits
                                    ' a match in any of the four address columns.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo ,MarkSMS,MobileNo,MobileNo2  " &
                                               "From TDS_AssesseeInfo  " &
                                               "Where (Address1 Like '%" & strSearchText &
                                               "' or Address1 Like '" & strSearchText & "%' or Address1 Like '%" & strSearchText & "%' " &
                                               " Or Address2 Like '%" & strSearchText &
                                               "' or Address2 Like '" & strSearchText & "%' or Address2 Like '%" & strSearchText & "%' " &
                                               " Or Address3 Like '%" & strSearchText &
                                               "' or Address3 Like '" & strSearchText & "%' or Address3 Like '%" & strSearchText & "%' " &
                                               " Or Address4 Like '%" & strSearchText &
                                               "' or Address4 Like '" & strSearchText & "%' or Address4 Like '%" & strSearchText &
                                               "%') And IFNULL(Assessee_Group,'') IN (" & strPermission & ") "
                                End If
                            Else
                                ' Security off variant of the address search.
                                strQuery = "Select  Assessee_Name, " &
                                            "BranchName, " &
                                            "AssesseeNo ,MarkSMS,MobileNo,MobileNo2  " &
                                            "From TDS_AssesseeInfo  " &
                                            "Where Address1 Like '%" & strSearchText &
                                            "' or Address1 Like '" & strSearchText & "%' or Address1 Like '%" & strSearchText & "%' " &
                                            " Or Address2 Like '%" & strSearchText &
                                            "' or Address2 Like '" & strSearchText & "%' or Address2 Like '%" & strSearchText & "%' " &
                                            " Or Address3 Like '%" & strSearchText &
                                            "' or Address3 Like '" & strSearchText & "%' or Address3 Like '%" & strSearchText & "%' " &
                                            " Or Address4 Like '%" & strSearchText &
                                            "' or Address4 Like '" & strSearchText & "%' or Address4 Like '%" & strSearchText &
                                            "%'  "
                            End If


                        ' City search on MySQL.
                        Case "City"
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' Open permission: the City LIKE chain alone.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               "From TDS_AssesseeInfo  Where City Like '%" & strSearchText &
                                               "' or City Like '" & strSearchText & "%' or City Like '%" & strSearchText &
                                               "%'  "
                                Else
                                    ' Group-restricted City search with IFNULL.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               "From TDS_AssesseeInfo  Where (City Like '%" & strSearchText &
                                               "' or City Like '" & strSearchText & "%' or City Like '%" & strSearchText &
                                               "%') And IFNULL(Assessee_Group,'') IN (" & strPermission & ")  "


                                End If
                            Else
                                ' Security off variant of the City search.
                                strQuery = "Select  Assessee_Name, " &
                                            "BranchName, " &
                                            "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                            "From TDS_AssesseeInfo  Where City Like '%" & strSearchText &
                                            "' or City Like '" & strSearchText & "%' or City Like '%" & strSearchText &
                                            "%'  "
                            End If


                        ' File_No search on MySQL, matched as text as on SQL Server.
                        Case "File No"
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' Open permission: same text as security off.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               "From TDS_AssesseeInfo  Where File_No Like '%" & strSearchText &
                                               "' or File_No Like '" & strSearchText & "%' or File_No Like '%" & strSearchText &
                                               "%'  "

                                Else
                                    ' Group-restricted File_No search.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               "From TDS_AssesseeInfo  Where (File_No Like '%" & strSearchText &
                                               "' or File_No Like '" & strSearchText & "%' or File_No Like '%" & strSearchText &
                                               "%') And IFNULL(Assessee_Group,'') IN (" & strPermission & ")   "
                                End If
                            Else
                                ' Security off variant of the File_No search.
                                strQuery = "Select  Assessee_Name, " &
                                            "BranchName, " &
                                            "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                            "From TDS_AssesseeInfo  Where File_No Like '%" & strSearchText &
                                            "' or File_No Like '" & strSearchText & "%' or File_No Like '%" & strSearchText &
                                            "%'  "
                            End If


                        ' Mobile search over MobileNo and MobileNo2 on MySQL.
                        Case "Mobile No" 'Search On Mobile No
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' A match in either column is enough, because the six LIKE
                                    ' terms are all joined by OR.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               "From TDS_AssesseeInfo  Where MobileNo Like '%" & strSearchText &
                                               "' or MobileNo Like '" & strSearchText & "%' or MobileNo Like '%" & strSearchText &
                                               "%' " &
                                           " Or MobileNo2 Like '%" & strSearchText &
                                               "' or MobileNo2 Like '" & strSearchText & "%' or MobileNo2 Like '%" & strSearchText &
                                               "%'  "
                                Else
                                    ' Group-restricted mobile search. The parentheses close before
                                    ' the IFNULL test.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               "From TDS_AssesseeInfo  Where (MobileNo Like '%" & strSearchText &
                                               "' or MobileNo Like '" & strSearchText & "%' or MobileNo Like '%" & strSearchText &
                                               "%' " &
                                           " Or MobileNo2 Like '%" & strSearchText &
                                               "' or MobileNo2 Like '" & strSearchText & "%' or MobileNo2 Like '%" & strSearchText &
                                               "%') And IFNULL(Assessee_Group,'') IN (" & strPermission & ")  "
                                End If
                            Else
                                ' Security off variant of the mobile search.
                                strQuery = "Select  Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                           "From TDS_AssesseeInfo  Where MobileNo Like '%" & strSearchText &
                                           "' or MobileNo Like '" & strSearchText & "%' or MobileNo Like '%" & strSearchText &
                                           "%' " &
                                           " Or MobileNo2 Like '%" & strSearchText &
                                           "' or MobileNo2 Like '" & strSearchText & "%' or MobileNo2 Like '%" & strSearchText &
                                           "%'  "
                            End If
                        ' Aadhaar search on MySQL, reading the AsdhaarNo column.
                        Case "Aadhaar No"
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' Open permission: same text as security off.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               "From TDS_AssesseeInfo  Where AsdhaarNo Like '%" & strSearchText &
                                               "' or AsdhaarNo Like '" & strSearchText & "%' or AsdhaarNo Like '%" & strSearchText &
                                               "%'  "
                                Else
                                    ' Group-restricted AsdhaarNo search.
                                    strQuery = "Select  Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                           "From TDS_AssesseeInfo  Where (AsdhaarNo Like '%" & strSearchText &
                                           "' or AsdhaarNo Like '" & strSearchText & "%' or AsdhaarNo Like '%" & strSearchText &
                                           "%') And IFNULL(Assessee_Group,'') IN (" & strPermission & ")  "
                                End If
                            Else
                                ' Security off variant of the AsdhaarNo search.
                                strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               "From TDS_AssesseeInfo  Where AsdhaarNo Like '%" & strSearchText &
                                               "' or AsdhaarNo Like '" & strSearchText & "%' or AsdhaarNo Like '%" & strSearchText &
                                               "%'  "

                            End If
                        ' Email search over eMail and Email2 on MySQL.
                        Case "Email"
                            If blnEnablePasswordSecurity Then
                                If strPermission = "" Or strPermission = "All" Then
                                    ' Open permission: six LIKE terms joined by OR.
                                    strQuery = "Select  Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               "From TDS_AssesseeInfo  Where eMail Like '%" & strSearchText &
                                               "' or eMail Like '" & strSearchText & "%' or eMail Like '%" & strSearchText &
                                               "%' " &
                                           " Or Email2 Like '%" & strSearchText &
                                               "' or Email2 Like '" & strSearchText & "%' or Email2 Like '%" & strSearchText &
                                               "%'  "
                                Else
                                    ' Group-restricted email search with IFNULL.
                                    strQuery = "Select Assessee_Name, " &
                                               "BranchName, " &
                                               "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                               "From TDS_AssesseeInfo  Where (eMail Like '%" & strSearchText &
                                           "' or eMail Like '" & strSearchText & "%' or eMail Like '%" & strSearchText &
                                               "%' " &
                                           " Or Email2 Like '%" & strSearchText &
                                               "' or Email2 Like '" & strSearchText & "%' or Email2 Like '%" & strSearchText &
                                               "%' ) And IFNULL(Assessee_Group,'') IN (" & strPermission & ")  "
                                End If
                            Else
                                ' Security off variant of the email search.
                                strQuery = "Select Assessee_Name, " &
                                           "BranchName, " &
                                           "AssesseeNo,MarkSMS,MobileNo,MobileNo2   " &
                                           "From TDS_AssesseeInfo  Where eMail Like '%" & strSearchText &
                                           "' or eMail Like '" & strSearchText & "%' or eMail Like '%" & strSearchText &
                                           "%' " &
                                           " Or Email2 Like '%" & strSearchText &
                                           "' or Email2 Like '" & strSearchText & "%' or Email2 Like '%" & strSearchText &
                                           "%'  "
                            End If
                        ' As on SQL Server, an unknown search field leaves the current list in
                        ' place.
                        Case Else
                            ' Leaves before anything on screen changes, just as the SQL Server
                            ' Case Else does.
                            Exit Sub
                    End Select

                ' Lists only rows with MarkSMS = 1, as in the SQL Server branch.
                Case "Mark for SMS"
                    ' Security switch for the SMS-marked view on MySQL.
                    If blnEnablePasswordSecurity Then
                        If strPermission = "" Or strPermission = "All" Then
                            ' Same text as the SQL Server version, since no group test is
                            ' involved.
                            strQuery = "Select  Assessee_Name, " &
                                       "BranchName, " &
                                       "AssesseeNo,MarkSMS,MobileNo,MobileNo2  " &
                                       "From TDS_AssesseeInfo Where MarkSMS =1 And " & strHideFlagAssessee & " "
                        Else
                            ' Permission list applied through IFNULL between the MarkSMS test and
                            ' the hide test.
                            strQuery = "Select  Assessee_Name, " &
                                       "BranchName, " &
                                       "AssesseeNo,MarkSMS,MobileNo,MobileNo2  " &
                                       "From TDS_AssesseeInfo Where MarkSMS =1 And IFNULL(Assessee_Group,'') IN (" & strPermission & ")  And " & strHideFlagAssessee & " "
                        End If
                    Else
                        ' Security off: MarkSMS and the hide test only.
                        strQuery = "Select  Assessee_Name, " &
                                   "BranchName, " &
                                   "AssesseeNo,MarkSMS,MobileNo,MobileNo2 " &
                                   "From TDS_AssesseeInfo Where MarkSMS =1 And " & strHideFlagAssessee & " "
                    End If
                ' Any other text is a group name, as in the SQL Server branch, and the
                ' permission list is not applied here either.
                Case Else
                    ' Group view on MySQL. A cboSubGroup of '' or All adds no SubGroup condition.
                    If cboSubGroup.Text = "" Or cboSubGroup.Text = "All" Then
                        ' A cboCategory of '' or All adds no Category condition.
                        If cboCategory.Text = "" Or cboCategory.Text = "All" Then
                            ' Only the group and the hide test. A null Assessee_Group never equals
                            ' the chosen name.
                            strQuery = "Select  Assessee_Name, " &
                                       "BranchName, " &
                                       "AssesseeNo,MarkSMS,MobileNo,MobileNo2 From TDS_AssesseeInfo Where Assessee_Group ='" & SqlText(cboGroup.Text) &
                                       "' And " & strHideFlagAssessee & " "
                        Else
                            ' Group and category joined by AND.
                            strQuery = "Select  Assessee_Name, " &
                                       "BranchName, " &
                                       "AssesseeNo,MarkSMS,MobileNo,MobileNo2 From TDS_AssesseeInfo Where Assessee_Group ='" & SqlText(cboGroup.Text) &
                                       "' And Category='" & SqlText(cboCategory.Text) & "' And " & strHideFlagAssessee & " "
                        End If
                    Else
                        If cboCategory.Text = "" Or cboCategory.Text = "All" Then
                            ' Group and SubGroup. A null SubGroup is left out once a sub-group is
                            ' chosen.
                            strQuery = "Select  Assessee_Name, " &
                                       "BranchName, " &
                                       "AssesseeNo,MarkSMS,MobileNo,MobileNo2 From TDS_AssesseeInfo Where Assessee_Group ='" & SqlText(cboGroup.Text) &
                                       "' And SubGroup = '" & SqlText(cboSubGroup.Text) & "' And " & strHideFlagAssessee & " "
                        Else
                            ' Group, sub-group and category together.
                            strQuery = "Select Assessee_Name, " &
                                       "BranchName, " &
                                       "AssesseeNo,MarkSMS,MobileNo,MobileNo2 From TDS_AssesseeInfo Where Assessee_Group ='" & SqlText(cboGroup.Text) &
                                       "' And SubGroup = '" & SqlText(cboSubGroup.Text) & "' And Category='" & SqlText(cboCategory.Text) & "' And " & strHideFlagAssessee & " "
                        End If

                    End If

            End Select
        End If

        ' Only the Filter view needs the rewrite. Every other branch already added the hide test
        ' itself.
        If cboGroup.Text = "Filter" Then
            ' Every Filter case assigns strQuery or exits, and the check keeps Replace from
            ' running on Nothing. Replace changes each occurrence of " Where ", so a Filter query
            ' must keep that keyword exactly once with a space on each side.
            If Not IsNothing(strQuery) Then
                ' Filter queries are built without the hidden-assessee test, so the " Where "
                ' in the Filter query is widened here and the closing parenthesis is added on
                ' the next line. Example: "Where PAN Like '%x' or PAN Like 'x%'" becomes
                ' "Where (HideFlag is null or HideFlag=0) And (PAN Like '%x' or PAN Like
                ' 'x%')". This way the AND covers the whole OR chain and not only its first
                ' term.
                strQuery = strQuery.Replace(" Where ", " Where " & strHideFlagAssessee & " And (")
                ' The closing parenthesis must be added before the TAN conditions and the
                ' Order By below. That keeps those conditions outside the group, so they apply
                ' to every matched row.
                strQuery = strQuery & ")"
            End If
        End If

        ' Appended after the Filter parentheses, so it limits every branch. A null TAN fails
        ' TAN <> '' as well, so those rows are dropped.
        If chkTAN.Checked = True Then
            ' Every query built above already contains "Where", so this always appends And.
            ' The test is case-sensitive.
            If strQuery.Contains("Where") Then
                ' Example: a Filter query ending in '%x%'  ) becomes '%x%'  ) And TAN <> '', so
                ' the TAN test applies outside the search group.
                strQuery = strQuery & " And TAN <> '' "
            Else
                ' The queries built above all contain Where, so this branch covers only a query
                ' text without one.
                strQuery = strQuery & " Where TAN <> '' "
            End If

        End If

        ' TAN = '' does not match a null TAN, so assessees with a null TAN are left out here
        ' too. With both boxes checked the two conditions exclude each other and the list
        ' comes back empty.
        If chkNoTAN.Checked = True Then
            ' Same Where check as for chkTAN. When both boxes are checked this runs after the
            ' chkTAN append, so the query gets both conditions.
            If strQuery.Contains("Where") Then
                ' Example: Where MarkSMS =1 And (HideFlag is null or HideFlag=0) And TAN = ''
                ' lists marked assessees whose TAN is stored as an empty string.
                strQuery = strQuery & " And TAN = '' "
            Else
                ' Not reached by the queries above, which all contain Where.
                strQuery = strQuery & " Where TAN = '' "
            End If

        End If

        ' strQuery is Nothing only when no branch assigned it. In that case nothing is queried
        ' and the list stays as it was.
        If Not IsNothing(strQuery) Then
            ' Order By must come last, after every appended condition.
            strQuery = strQuery & " Order By Assessee_Name"
            ' GetTable runs the finished text. The check below treats a Nothing result as a failed
            ' read.
            dtTemp = GetTable(strQuery)
        Else
            Exit Sub
        End If

        ' A failed read that returns Nothing also leaves the previous list and count
        ' untouched.
        If IsNothing(dtTemp) Then Exit Sub

        ' ListView.Clear removes columns as well as items, so the four columns are added again
        ' on each load.
        LstList.Clear()
        ' Details view is needed for the columns added below and each item's subitems to show as
        ' columns.
        LstList.View = View.Details
        ' A click anywhere in a row selects the whole row, not only the Name cell.
        LstList.FullRowSelect = True
        ' Headers cannot be clicked, so rows keep the Assessee_Name order from the query.
        LstList.HeaderStyle = ColumnHeaderStyle.Nonclickable
        ' Column 0 shows the first string of each item array, which is Assessee_Name.
        LstList.Columns.Add("Name", 300, HorizontalAlignment.Left)
        ' Column 1 shows BranchName, or an empty cell when it is null.
        LstList.Columns.Add("Branch", 150, HorizontalAlignment.Left)
        ' Zero-width columns keep AssesseeNo and MarkSMS as hidden subitems 2 and 3 of each
        ' row. The column order here fixes those indexes.
        LstList.Columns.Add("AssesseeNo", 0, HorizontalAlignment.Left)
        ' Subitem 3 holds MarkSMS as text, such as 1, 0 or an empty string.
        LstList.Columns.Add("MarkSMS", 0, HorizontalAlignment.Left)

        ' Rebuilt from scratch on each load as a comma-separated list, for example
        ' "11111,22222". Numbers come from every listed row, not only SMS-marked ones.
        strMobileNumbers = ""
        ' Runs zero times when the query returns no rows. The list then has only headers, and the
        ' label shows a count of 0.
        For I = 0 To dtTemp.Rows.Count - 1

            ' A null BranchName, AssesseeNo or MarkSMS becomes "", so every row always has
            ' four subitems.
            LstList.Items.Add(New ListViewItem(New String() {
                                               dtTemp.Rows(I).Item("Assessee_Name").ToString,
                                                IIf(IsDBNull(dtTemp.Rows(I).Item("BranchName")), "", dtTemp.Rows(I).Item("BranchName")).ToString,
                                                IIf(IsDBNull(dtTemp.Rows(I).Item("AssesseeNo")), "", dtTemp.Rows(I).Item("AssesseeNo")).ToString,
                                                IIf(IsDBNull(dtTemp.Rows(I).Item("MarkSMS")), "", dtTemp.Rows(I).Item("MarkSMS")).ToString
                                               }))


            ' Remembers the row of the assessee just added so it can be selected below.
            ' Val("") is 0. When no row matches, lnPosNo stays 0 and the first row is
            ' selected.
            If Val(IIf(IsDBNull(dtTemp.Rows(I).Item("AssesseeNo")), "", dtTemp.Rows(I).Item("AssesseeNo")).ToString) = lnNewAssesseeNo And blnAddNew Then
                ' Stores a row index, not an assessee number. It is read only after the loop ends.
                lnPosNo = I
            End If
            ' Same as above for an assessee just modified, compared against lnAssesseeNo. If
            ' several rows match, or both flags are set, the last matching row wins.
            If Val(IIf(IsDBNull(dtTemp.Rows(I).Item("AssesseeNo")), "", dtTemp.Rows(I).Item("AssesseeNo")).ToString) = lnAssesseeNo And blnModify Then
                ' Compared with lnAssesseeNo through Val, so an AssesseeNo of 00012 as text equals
                ' 12.
                lnPosNo = I
            End If
            ' A null MarkSMS counts as 0 and gets no highlight. Marked rows get a light blue
            ' background.
            If Val(IIf(IsDBNull(dtTemp.Rows(I).Item("MarkSMS")), "", dtTemp.Rows(I).Item("MarkSMS")).ToString) = 1 Then
                ' Items(I) is the item added at the top of this iteration, which holds because the
                ' list was cleared before the loop.
                LstList.Items(I).BackColor = Color.FromArgb(195, 225, 255)

            End If
            ' With both mobile flags set, MobileNo and MobileNo2 go into the same list.
            If blnUseMobile1ForSMS Then
                ' While the list is empty the number is taken as is. A blank number keeps the
                ' list empty, so the next row starts it.
                If strMobileNumbers = "" Then
                    ' Example: a first row with MobileNo 11111 makes the list 11111.
                    strMobileNumbers = IIf(IsDBNull(dtTemp.Rows(I).Item("MobileNo")), "", dtTemp.Rows(I).Item("MobileNo")).ToString
                Else
                    ' The duplicate test runs on the whole joined string. Contains("") is
                    ' always true, so a blank number is never appended after the first entry.
                    If Not strMobileNumbers.Contains(IIf(IsDBNull(dtTemp.Rows(I).Item("MobileNo")), "", dtTemp.Rows(I).Item("MobileNo")).ToString) Then
                        ' Example: list 11111 and next MobileNo 22222 gives 11111,22222, and a
                        ' later 11111 is skipped. The test is on substrings, so 111 after 11111 is
                        ' also skipped.
                        strMobileNumbers = strMobileNumbers & "," & IIf(IsDBNull(dtTemp.Rows(I).Item("MobileNo")), "", dtTemp.Rows(I).Item("MobileNo")).ToString
                    End If

                End If

            End If

            ' Runs after the MobileNo step for the same row, so with both flags set each row
            ' contributes MobileNo first and then MobileNo2.
            If blnUseMobile2ForSMS Then
                If strMobileNumbers = "" Then
                    ' Starts the list from MobileNo2 while it is still empty, including when this
                    ' row's MobileNo was blank.
                    strMobileNumbers = IIf(IsDBNull(dtTemp.Rows(I).Item("MobileNo2")), "", dtTemp.Rows(I).Item("MobileNo2")).ToString
                Else
                    ' Same rules as for MobileNo. A number already in the list, including one
                    ' taken from MobileNo, is not added twice.
                    If Not strMobileNumbers.Contains(IIf(IsDBNull(dtTemp.Rows(I).Item("MobileNo2")), "", dtTemp.Rows(I).Item("MobileNo2")).ToString) Then
                        ' Example: list 11111,22222 and MobileNo2 33333 gives 11111,22222,33333.
                        strMobileNumbers = strMobileNumbers & "," & IIf(IsDBNull(dtTemp.Rows(I).Item("MobileNo2")), "", dtTemp.Rows(I).Item("MobileNo2")).ToString
                    End If
                End If
            End If

        Next

        ' This guard is needed because Items(lnPosNo) would throw on an empty list. lnPosNo is
        ' only ever set to a loop index, so it is valid whenever there is a row.
        If LstList.Items.Count > 0 Then
            ' Items(lnPosNo) is the added or modified assessee, or the first row when neither was
            ' found.
            LstList.Items(lnPosNo).Selected = True ' Highlight Where record is positioned 
            ' Scrolls the selected item into view when the list is longer than the visible area.
            LstList.Items(lnPosNo).EnsureVisible() 'Scroll it into view

        End If

        ' The count is the number of rows returned, which equals the number of list items.
        Me.lblNoOfAssessee.Text = "Assessee Count :" & dtTemp.Rows.Count.ToString
        ' The label becomes visible only after a successful load. Early exits leave its text and
        ' visibility as they were.
        lblNoOfAssessee.Visible = True
        ' Kept equal to the count shown in the label.
        lnAssesseeCount = dtTemp.Rows.Count

        ' The import menu entry is hidden once more than one assessee is listed. With 0 or 1
        ' listed, its visibility is left as it was.
        If LstList.Items.Count > 1 Then
            ' Visible is only set to False here and is never set back to True.
            ImportMasterFromOldAccessDatabaseToolStripMenuItem.Visible = False
        End If

        ' Releases the table once its rows are copied into LstList as strings. Nothing after this
        ' line reads dtTemp.
        dtTemp.Dispose()

    End Sub

#End Region

End Class
