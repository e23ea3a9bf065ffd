' Fills the form's dtCode table with fixed state and district rows. Each row holds a two-character
' state code, the state name, a six-character district code and the district name, and both names
' are stored in upper case. LoadCodeList puts a new DataTable in dtCode and declares four string
' columns. It then appends one handwritten row per district, each time reusing one DataRow
' variable for NewRow, four assignments and Rows.Add. Table order is exactly the order of those
' blocks: grouped by state and mostly alphabetical by state name, so codes do not rise across the
' table. Code that reads dtCode must run after LoadCodeList and read the field again, because each
' call stores a new table object there.
Imports System
Imports System.Web
Imports System.Data
Imports System.Data.Odbc
Imports window = System.Windows.Forms
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.ServiceModel.Description
Imports System.Net.Mail
Imports System.Math
Imports Newtonsoft.Json.Linq
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core

Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the fixed list of state and district codes that the address fields choose from. Every
    ''' row is written out in code and nothing is read from outside. Changing a code or name
    ''' therefore means editing the rows below.
    ''' </summary>
    Private Sub LoadCodeList()
        ' The busy cursor is set before the first row is added so the filer sees the form is
        ' working while the list is built.
        Me.Cursor = Cursors.WaitCursor
        ' A fresh table on each call replaces whatever dtCode held before. Calling this twice
        ' therefore gives one list, not two copies of every row.
        dtCode = New DataTable

        ' Columns added by name alone are String columns, so every code stays text. "01" keeps its
        ' leading zero and "010010" stays six characters; a numeric column would hold 1 and 10010
        ' instead.
        dtCode.Columns.Add("StateCode")
        ' StateName is repeated on every district row of its state. Renaming a state therefore
        ' means changing the same literal on each of its rows. A row left with the old spelling
        ' would form a separate state in any grouping by name.
        dtCode.Columns.Add("StateName")
        ' DistrictCode is the column that tells rows apart, since district names repeat across
        ' states (see the notes on Aurangabad and Bilaspur). The table has no primary key or
        ' unique constraint, so Rows.Add would accept a repeated code without complaint.
        dtCode.Columns.Add("DistrictCode")
        ' Declaration order fixes the column ordinals: StateCode is 0, StateName 1, DistrictCode 2
        ' and DistrictName 3. This method fills columns by name, which keeps working if a column
        ' is later inserted ahead of these. Code that reads them by position would shift.
        dtCode.Columns.Add("DistrictName")

        ' This one variable is reused for every row. Each block must start with dtCode.NewRow,
        ' because a row can belong to the table only once: adding the same row object a second
        ' time makes Rows.Add throw.
        Dim dr As DataRow

        ' Each block sets the four columns by the names declared above. A key spelled differently
        ' from the column name throws when that row is filled, at run time rather than at compile
        ' time.
        dr = dtCode.NewRow
        ' Every row of this state repeats the text "01". For the prefix rule to hold, the first
        ' two characters of the DistrictCode below must be the same two characters.
        dr("StateCode") = "01"
        ' UCase keeps the leading space of " Andaman & Nicobar", so the stored value is " ANDAMAN
        ' & NICOBAR". A comparison against "ANDAMAN & NICOBAR" without the space does not match
        ' this row unless both sides are trimmed first.
        dr("StateName") = UCase(" Andaman & Nicobar")
        ' "010010" is the first district code in the table. Because the column is text, a filter
        ' must compare against the quoted text "010010", leading zero included.
        dr("DistrictCode") = "010010"
        ' The district name also starts with a space, so it is stored as " ANDAMAN". A match on
        ' the bare word ANDAMAN needs a trim, just as the state name does.
        dr("DistrictName") = UCase(" Andaman")
        ' Rows.Add appends, so this row becomes row 0. Every later block lands after the one
        ' before it, and readers see that order unless they sort.
        dtCode.Rows.Add(dr)

        ' NewRow returns a detached row that has the table's four columns, all set to DBNull. A
        ' column that a block forgot to assign would stay DBNull after the Add, so each block sets
        ' all four.
        dr = dtCode.NewRow
        dr("StateCode") = "01"
        ' This state name literal must match the previous row's exactly, leading space included,
        ' for both rows to group as one state. " ANDAMAN & NICOBAR" and "ANDAMAN & NICOBAR" would
        ' count as two different states.
        dr("StateName") = UCase(" Andaman & Nicobar")
        ' A district code is six characters. For example, "010021" carries its state's code "01"
        ' as its first two characters.
        dr("DistrictCode") = "010021"
        ' UCase stores "Nicobar" as "NICOBAR". Every name in the table is held in capitals, so
        ' code that finds a row by its name must compare against the upper-case form.
        dr("DistrictName") = UCase("Nicobar")
        ' After this Add the table holds two rows, both with StateCode "01". A filter on StateCode
        ' = '01' returns exactly these two.
        dtCode.Rows.Add(dr)

        ' Andhra Pradesh uses state code 02, with district codes from 020016 to 020230.
        dr = dtCode.NewRow
        ' The state code changes here to "02". Filtering on StateCode rather than StateName avoids
        ' the leading-space issue, because the code text carries no padding.
        dr("StateCode") = "02"
        ' " Andhra Pradesh" also begins with a space, so each of its rows stores " ANDHRA
        ' PRADESH". These two states are the only ones whose stored names start with a space. From
        ' Arunachal Pradesh onward no state literal is padded.
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020016"
        ' "Adilabad" is upper-cased to "ADILABAD". Within Andhra Pradesh the rows run
        ' alphabetically by district name from here to WEST GODAVARI, and the codes rise in the
        ' same order.
        dr("DistrictName") = UCase("Adilabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        ' "020016" is followed by "020020", not "020017". The codes do not step by one, so a new
        ' district code cannot be made by adding one to its neighbour and must be written out in
        ' full.
        dr("DistrictCode") = "020020"
        dr("DistrictName") = UCase("Anantapur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020031"
        dr("DistrictName") = UCase("Chittoor")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020042"
        dr("DistrictName") = UCase("Cuddapah")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020053"
        ' UCase changes letters only, so the space between EAST and GODAVARI stays. Input typed
        ' with two spaces or none, such as "EASTGODAVARI", would not match the stored "EAST
        ' GODAVARI" exactly.
        dr("DistrictName") = UCase("East Godavari")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020064"
        dr("DistrictName") = UCase("Guntur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020075"
        dr("DistrictName") = UCase("Hyderabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020086"
        dr("DistrictName") = UCase("Karimnagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020090"
        dr("DistrictName") = UCase("Khammam")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020101"
        dr("DistrictName") = UCase("Krishna")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020112"
        dr("DistrictName") = UCase("Kurnool")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020123"
        dr("DistrictName") = UCase("Mahbubnagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020134"
        dr("DistrictName") = UCase("Medak")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020145"
        dr("DistrictName") = UCase("Nalgonda")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020156"
        dr("DistrictName") = UCase("Nellore")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020160"
        dr("DistrictName") = UCase("Nizamabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020171"
        dr("DistrictName") = UCase("Prakasam")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020182"
        dr("DistrictName") = UCase("Rangareddi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020193"
        dr("DistrictName") = UCase("Srikakulam")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020204"
        ' VISHAKHAPATNAM comes before VIZIANAGARAM because S precedes Z as the third letter. That
        ' is also why 020204 precedes 020215, since name order and code order agree in this state.
        dr("DistrictName") = UCase("Vishakhapatnam")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020215"
        dr("DistrictName") = UCase("Vizianagaram")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020226"
        dr("DistrictName") = UCase("Warangal")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "02"
        dr("StateName") = UCase(" Andhra Pradesh")
        dr("DistrictCode") = "020230"
        ' WEST GODAVARI and EAST GODAVARI (020053) share the word GODAVARI, so a contains search
        ' on GODAVARI returns both rows. Only an exact match or the district code picks one.
        dr("DistrictName") = UCase("West Godavari")
        ' This closes Andhra Pradesh at 020230. Every row with a space-padded state name has now
        ' been added.
        dtCode.Rows.Add(dr)

        ' Arunachal Pradesh uses state code 03, with district codes from 030015 to 030155.
        dr = dtCode.NewRow
        dr("StateCode") = "03"
        ' From here on state names carry no leading space. " ANDHRA PRADESH" above and "ARUNACHAL
        ' PRADESH" here therefore differ in form as well as letters, and code that trims one name
        ' should trim them all.
        dr("StateName") = UCase("Arunachal Pradesh")
        ' Sorting DistrictCode as text keeps each state's districts together. Every code is six
        ' characters, so all codes starting "02", up to "020230", sort before "030015" here, just
        ' as the numbers would.
        dr("DistrictCode") = "030015"
        dr("DistrictName") = UCase("Changlang")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "03"
        dr("StateName") = UCase("Arunachal Pradesh")
        dr("DistrictCode") = "030026"
        ' DIBANG VALLEY is also the end of LOWER DIBANG VALLEY at 030074. A contains search for
        ' DIBANG VALLEY returns two rows, while an exact match returns only this one.
        dr("DistrictName") = UCase("Dibang Valley")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "03"
        dr("StateName") = UCase("Arunachal Pradesh")
        dr("DistrictCode") = "030030"
        dr("DistrictName") = UCase("East Kameng")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "03"
        dr("StateName") = UCase("Arunachal Pradesh")
        dr("DistrictCode") = "030041"
        ' SIANG appears in three Arunachal Pradesh names: EAST SIANG here, UPPER SIANG (030122)
        ' and WEST SIANG (030155). A search on that word alone cannot choose between them.
        dr("DistrictName") = UCase("East Siang")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "03"
        dr("StateName") = UCase("Arunachal Pradesh")
        dr("DistrictCode") = "030052"
        dr("DistrictName") = UCase("Kurung Kumey")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "03"
        dr("StateName") = UCase("Arunachal Pradesh")
        dr("DistrictCode") = "030063"
        dr("DistrictName") = UCase("Lohit")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "03"
        dr("StateName") = UCase("Arunachal Pradesh")
        dr("DistrictCode") = "030074"
        dr("DistrictName") = UCase("Lower Dibang Valley")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "03"
        dr("StateName") = UCase("Arunachal Pradesh")
        dr("DistrictCode") = "030085"
        dr("DistrictName") = UCase("Lower Subansiri")
        ' LOWER SUBANSIRI pairs with UPPER SUBANSIRI at 030133. The two differ only in their first
        ' word, so both rows hold the same last nine characters.
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "03"
        dr("StateName") = UCase("Arunachal Pradesh")
        dr("DistrictCode") = "030096"
        dr("DistrictName") = UCase("Papumpare")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "03"
        dr("StateName") = UCase("Arunachal Pradesh")
        dr("DistrictCode") = "030100"
        dr("DistrictName") = UCase("Tawang")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "03"
        dr("StateName") = UCase("Arunachal Pradesh")
        dr("DistrictCode") = "030111"
        dr("DistrictName") = UCase("Tirap")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "03"
        dr("StateName") = UCase("Arunachal Pradesh")
        dr("DistrictCode") = "030122"
        dr("DistrictName") = UCase("Upper Siang")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "03"
        dr("StateName") = UCase("Arunachal Pradesh")
        dr("DistrictCode") = "030133"
        dr("DistrictName") = UCase("Upper Subansiri")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "03"
        dr("StateName") = UCase("Arunachal Pradesh")
        dr("DistrictCode") = "030144"
        dr("DistrictName") = UCase("West Kameng")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "03"
        dr("StateName") = UCase("Arunachal Pradesh")
        dr("DistrictCode") = "030155"
        dr("DistrictName") = UCase("West Siang")
        ' West Siang closes Arunachal Pradesh at 030155. In this state the rows are both
        ' alphabetical by name and rising by code, so either sort gives the same order.
        dtCode.Rows.Add(dr)

        ' Assam uses state code 04, with district codes from 040014 to 040235.
        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        ' Assam's codes start at "040014". A starts-with filter on "04" over DistrictCode finds
        ' exactly the Assam rows, because no other state code begins with those two characters.
        dr("DistrictCode") = "040014"
        dr("DistrictName") = UCase("Barpeta")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040025"
        dr("DistrictName") = UCase("Bongaigaon")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040036"
        ' CACHAR is also part of NORTH CACHAR HILLS at 040202. A contains search for CACHAR
        ' therefore returns two Assam rows, and only the exact name or the code separates them.
        dr("DistrictName") = UCase("Cachar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040040"
        dr("DistrictName") = UCase("Darrang")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040051"
        dr("DistrictName") = UCase("Dhemaji")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040062"
        dr("DistrictName") = UCase("Dhubri")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040073"
        dr("DistrictName") = UCase("Dibrugarh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040084"
        dr("DistrictName") = UCase("Goalpara")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040095"
        dr("DistrictName") = UCase("Golaghat")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040106"
        dr("DistrictName") = UCase("Hailakandi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040110"
        dr("DistrictName") = UCase("Jorhat")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040121"
        dr("DistrictName") = UCase("Kokrajhar")
        ' KOKRAJHAR (040121) comes before KAMRUP (040132), so Assam's rows follow their codes
        ' rather than the alphabet. A list that must read alphabetically has to sort on
        ' DistrictName itself.
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040132"
        dr("DistrictName") = UCase("Kamrup")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040143"
        dr("DistrictName") = UCase("Karbi Anglong")
        ' UCase upper-cases both words, giving "KARBI ANGLONG". The stored value keeps the single
        ' space the literal has.
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040154"
        dr("DistrictName") = UCase("Karimganj")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040165"
        dr("DistrictName") = UCase("Lakhimpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040176"
        dr("DistrictName") = UCase("Marigaon")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040180"
        dr("DistrictName") = UCase("Nagaon")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040191"
        dr("DistrictName") = UCase("Nalbari")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040202"
        ' This is the longest Assam name, NORTH CACHAR HILLS. It also ends in HILLS, as six of
        ' Meghalaya's seven rows do, so a contains search on HILLS crosses two states.
        dr("DistrictName") = UCase("North Cachar Hills")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040213"
        dr("DistrictName") = UCase("Sivasagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040224"
        dr("DistrictName") = UCase("Sonitpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "04"
        dr("StateName") = UCase("Assam")
        dr("DistrictCode") = "040235"
        dr("DistrictName") = UCase("Tinsukia")
        ' TINSUKIA at 040235 is Assam's last row. The next block switches to state "05".
        dtCode.Rows.Add(dr)

        ' Bihar rows carry state code 05.

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        ' "050013" opens Bihar. The leading "0" of the state code is kept only because the column
        ' is text; as a number this code would read 50013.
        dr("DistrictCode") = "050013"
        dr("DistrictName") = UCase("Araria")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050024"
        ' The district name AURANGABAD also appears under Maharashtra as 190046. A match on the
        ' name alone is ambiguous between the two states.
        dr("DistrictName") = UCase("Aurangabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050035"
        dr("DistrictName") = UCase("Banka")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050046"
        dr("DistrictName") = UCase("Begusarai")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050050"
        dr("DistrictName") = UCase("Bhagalpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050061"
        ' "BHOJPUR" is stored in capitals, as every name is. The mixed-case literal has no effect
        ' on what a lookup sees.
        dr("DistrictName") = UCase("Bhojpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050072"
        dr("DistrictName") = UCase("Buxar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050083"
        dr("DistrictName") = UCase("Darbhanga")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050094"
        ' EAST CHAMPARAN pairs with WEST CHAMPARAN at 050374, which is the last Bihar row. A
        ' contains search for CHAMPARAN returns both rows, and also matches nothing outside Bihar
        ' that a user might confuse with them.
        dr("DistrictName") = UCase("East Champaran")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050105"
        dr("DistrictName") = UCase("Gaya")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050116"
        dr("DistrictName") = UCase("Gopalganj")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050120"
        dr("DistrictName") = UCase("Jamui")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050131"
        dr("DistrictName") = UCase("Jehanabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050142"
        ' The parentheses survive UCase, so the stored name is "KAIMUR (BHABUA)". Input of just
        ' KAIMUR, or of the name without the brackets, does not match it exactly.
        dr("DistrictName") = UCase("Kaimur (Bhabua)")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050153"
        dr("DistrictName") = UCase("Katihar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050164"
        dr("DistrictName") = UCase("Khagaria")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050175"
        dr("DistrictName") = UCase("Kishanganj")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050186"
        dr("DistrictName") = UCase("Lakhisarai")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050190"
        dr("DistrictName") = UCase("Madhepura")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050201"
        dr("DistrictName") = UCase("Madhubani")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050212"
        dr("DistrictName") = UCase("Munger")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050223"
        dr("DistrictName") = UCase("Muzaffarpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050234"
        dr("DistrictName") = UCase("Nalanda")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050245"
        dr("DistrictName") = UCase("Nawada")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050256"
        dr("DistrictName") = UCase("Patna")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050260"
        dr("DistrictName") = UCase("Purnia")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050271"
        dr("DistrictName") = UCase("Rohtas")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050282"
        dr("DistrictName") = UCase("Saharsa")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050293"
        dr("DistrictName") = UCase("Samastipur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050304"
        dr("DistrictName") = UCase("Saran")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050315"
        dr("DistrictName") = UCase("Sheikhpura")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050326"
        dr("DistrictName") = UCase("Sheohar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050330"
        dr("DistrictName") = UCase("Sitamarhi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050341"
        dr("DistrictName") = UCase("Siwan")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050352"
        dr("DistrictName") = UCase("Supaul")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050363"
        dr("DistrictName") = UCase("Vaishali")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "05"
        dr("StateName") = UCase("Bihar")
        dr("DistrictCode") = "050374"
        ' WEST CHAMPARAN is Bihar's last row and carries its highest code, 050374. Bihar's rows
        ' run alphabetically by name as well as upward by code.
        dr("DistrictName") = UCase("West Champaran")
        ' After this Add every Bihar row is in place. A filter on StateCode = '05' returns the
        ' block between Assam and Chandigarh.
        dtCode.Rows.Add(dr)

        ' Chandigarh, code 06, has a single district, 060012, with the same name as the state.
        ' Choosing the state leaves only one district to pick.
        dr = dtCode.NewRow
        dr("StateCode") = "06"
        dr("StateName") = UCase("Chandigarh")
        dr("DistrictCode") = "060012"
        ' The state and district literals are the same text, so both name columns of this row hold
        ' "CHANDIGARH". A search across both name columns finds this single row twice, once per
        ' column.
        dr("DistrictName") = UCase("Chandigarh")
        ' This is the only row with StateCode "06". A dependent district list filtered on that
        ' code therefore has exactly one entry.
        dtCode.Rows.Add(dr)

        ' Rows follow state names alphabetically, not state codes. Chhattisgarh therefore sits
        ' after Chandigarh even though its code is 33, and the codes go 06, 33, 07 in table order.
        ' Its district codes run from 330013 to 330164.
        dr = dtCode.NewRow
        dr("StateCode") = "33"
        ' "CHHATTISGARH" sorts after "CHANDIGARH" because the third letters are H and A, which is
        ' why this block follows Chandigarh's.
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330013"
        ' "330013" starts with the state code "33", not with a code that follows "06" above. Any
        ' code that takes the state from the first two characters of a district code gets "33"
        ' here.
        dr("DistrictName") = UCase("Bastar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "33"
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330024"
        ' The district name BILASPUR also appears under Himachal Pradesh as 130012. A lookup by
        ' district name alone can match more than one row, so the district code or the state must
        ' be used with it.
        dr("DistrictName") = UCase("Bilaspur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "33"
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330035"
        dr("DistrictName") = UCase("Dantewada")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "33"
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330046"
        dr("DistrictName") = UCase("Dhamtari")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "33"
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330050"
        dr("DistrictName") = UCase("Durg")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "33"
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330061"
        ' The hyphen is kept, so the stored name is "JANJGIR-CHAMPA". Input written with a space
        ' in place of the hyphen does not match this row exactly.
        dr("DistrictName") = UCase("Janjgir-Champa")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "33"
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330072"
        dr("DistrictName") = UCase("Jashpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "33"
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330083"
        dr("DistrictName") = UCase("Kanker")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "33"
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330094"
        ' District names here are stored only in the spelling written in the literal. No second
        ' spelling is kept, so "KAWARDHA" matches only input spelt the same way after
        ' upper-casing.
        dr("DistrictName") = UCase("Kawardha")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "33"
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330105"
        dr("DistrictName") = UCase("Korba")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "33"
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330116"
        dr("DistrictName") = UCase("Koriya")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "33"
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330120"
        dr("DistrictName") = UCase("Mahasamund")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "33"
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330131"
        ' The district name RAIGARH also appears under Maharashtra as 190260. A match on the name
        ' alone is ambiguous between the two states.
        dr("DistrictName") = UCase("Raigarh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "33"
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330142"
        dr("DistrictName") = UCase("Raipur")
        ' RAIPUR and RAIGARH (330131) differ by one letter, as do RAIGARH and RAJGARH (180331).
        ' Exact matching keeps the three apart, while a looser match would not.
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "33"
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330153"
        dr("DistrictName") = UCase("Rajnandgaon")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "33"
        dr("StateName") = UCase("Chhattisgarh")
        dr("DistrictCode") = "330164"
        dr("DistrictName") = UCase("Surguja")
        ' SURGUJA at 330164 closes Chhattisgarh. The next row starts state "07", so the table's
        ' state codes here go 33 then 07.
        dtCode.Rows.Add(dr)

        ' Dadra and Nager Haveli, code 07, has a single district, 070011, named the same as the
        ' state.
        dr = dtCode.NewRow
        dr("StateCode") = "07"
        ' This state name spells out "and", while other states use "&", as in "DAMAN & DIU" below.
        ' A search must use whichever form is stored for each state.
        dr("StateName") = UCase("Dadra and Nager Haveli")
        dr("DistrictCode") = "070011"
        dr("DistrictName") = UCase("Dadra and Nager Haveli")
        ' This is the only row with StateCode "07", so choosing this state leaves one district,
        ' 070011.
        dtCode.Rows.Add(dr)

        ' Daman & Diu uses state code 08, with two districts, 080010 and 080021.
        dr = dtCode.NewRow
        dr("StateCode") = "08"
        ' The ampersand survives UCase, giving "DAMAN & DIU". The district rows split the name
        ' into "DAMAN" (080010) and "DIU" (080021).
        dr("StateName") = UCase("Daman & Diu")
        dr("DistrictCode") = "080010"
        dr("DistrictName") = UCase("Daman")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "08"
        dr("StateName") = UCase("Daman & Diu")
        dr("DistrictCode") = "080021"
        ' A contains search for DIU on DistrictName returns this row. A contains search for DAMAN
        ' returns the other row, and also both rows if it runs on StateName.
        dr("DistrictName") = UCase("Diu")
        dtCode.Rows.Add(dr)

        ' Delhi uses state code 09, with district codes from 090016 to 090090.
        dr = dtCode.NewRow
        dr("StateCode") = "09"
        ' The state is stored as plain "DELHI". Each of its district names ends with that same
        ' word, which makes name-based matching inside this state unreliable.
        dr("StateName") = UCase("Delhi")
        dr("DistrictCode") = "090016"
        ' Every Delhi district name ends in DELHI. A contains search for DELHI on DistrictName
        ' therefore returns all nine rows of state "09", not one.
        dr("DistrictName") = UCase("Central Delhi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "09"
        dr("StateName") = UCase("Delhi")
        dr("DistrictCode") = "090020"
        ' EAST DELHI is also the end of NORTH EAST DELHI at 090053. An ends-with test for EAST
        ' DELHI matches two rows, and only the exact text or code 090020 picks this one.
        dr("DistrictName") = UCase("East Delhi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "09"
        dr("StateName") = UCase("Delhi")
        dr("DistrictCode") = "090031"
        dr("DistrictName") = UCase("New Delhi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "09"
        dr("StateName") = UCase("Delhi")
        dr("DistrictCode") = "090042"
        dr("DistrictName") = UCase("North Delhi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "09"
        dr("StateName") = UCase("Delhi")
        dr("DistrictCode") = "090053"
        dr("DistrictName") = UCase("North East Delhi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "09"
        dr("StateName") = UCase("Delhi")
        dr("DistrictCode") = "090064"
        dr("DistrictName") = UCase("North West Delhi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "09"
        dr("StateName") = UCase("Delhi")
        dr("DistrictCode") = "090075"
        dr("DistrictName") = UCase("South Delhi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "09"
        dr("StateName") = UCase("Delhi")
        dr("DistrictCode") = "090086"
        dr("DistrictName") = UCase("South West Delhi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "09"
        dr("StateName") = UCase("Delhi")
        dr("DistrictCode") = "090090"
        dr("DistrictName") = UCase("West Delhi")
        ' WEST DELHI is also the tail of NORTH WEST DELHI (090064) and SOUTH WEST DELHI (090086),
        ' so a contains search for it returns three rows. This row closes Delhi at 090090.
        dtCode.Rows.Add(dr)

        ' Goa uses state code 10, with two districts, 100015 and 100026.
        dr = dtCode.NewRow
        dr("StateCode") = "10"
        dr("StateName") = UCase("Goa")
        dr("DistrictCode") = "100015"
        ' NORTH GOA and SOUTH GOA both contain the state name GOA. Telling districts apart
        ' therefore relies on the first word or on the codes 100015 and 100026.
        dr("DistrictName") = UCase("North Goa")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "10"
        dr("StateName") = UCase("Goa")
        dr("DistrictCode") = "100026"
        dr("DistrictName") = UCase("South Goa")
        ' SOUTH GOA at 100026 is Goa's second and last row. A filter on StateCode = '10' returns
        ' exactly these two.
        dtCode.Rows.Add(dr)

        ' Gujarat uses state code 11, with district codes from 110014 to 110250.
        dr = dtCode.NewRow
        dr("StateCode") = "11"
        ' "GUJARAT" is written the same way on each of its rows. Grouping by StateName collects
        ' the whole block only while the literals stay identical.
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110014"
        ' AHMEDABAD here and AHMEDNAGAR under Maharashtra (190013) share the prefix AHMED. A
        ' starts-with search on AHMED returns a row from each state.
        dr("DistrictName") = UCase("Ahmedabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110025"
        dr("DistrictName") = UCase("Amreli")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110036"
        dr("DistrictName") = UCase("Anand")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110040"
        ' BANAS KANTHA and SABAR KANTHA (110202) both end in KANTHA, so a search on that word
        ' returns two Gujarat rows. Each name keeps its inner space.
        dr("DistrictName") = UCase("Banas Kantha")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110051"
        dr("DistrictName") = UCase("Bharuch")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110062"
        dr("DistrictName") = UCase("Bhavnagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110073"
        dr("DistrictName") = UCase("Dahod")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110084"
        dr("DistrictName") = UCase("Gandhinagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110095"
        dr("DistrictName") = UCase("Jamnagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110106"
        dr("DistrictName") = UCase("Junagadh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110110"
        dr("DistrictName") = UCase("Kachchh")
        ' The doubled letters are stored as written, giving "KACHCHH". Only input with the same
        ' spelling matches it exactly.
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110121"
        dr("DistrictName") = UCase("Kheda")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110132"
        dr("DistrictName") = UCase("Mahesana")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110143"
        dr("DistrictName") = UCase("Narmada")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110154"
        dr("DistrictName") = UCase("Navsari")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110165"
        dr("DistrictName") = UCase("Panch Mahals")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110176"
        ' A starts-with search for PAT matches PATAN here as well as PATNA (050256), PATIALA
        ' (260105) and PATHANAMTHITTA (160112). Short prefixes cross states, so the state code
        ' must be part of any such filter.
        dr("DistrictName") = UCase("Patan")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110180"
        dr("DistrictName") = UCase("Porbandar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110191"
        dr("DistrictName") = UCase("Rajkot")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110202"
        dr("DistrictName") = UCase("Sabar Kantha")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110213"
        dr("DistrictName") = UCase("Surat")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110224"
        dr("DistrictName") = UCase("Surendranagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110235"
        ' The article is part of the stored name, "THE DANGS". It sorts under T, between
        ' SURENDRANAGAR and VADODARA, not under D.
        dr("DistrictName") = UCase("The Dangs")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110246"
        dr("DistrictName") = UCase("Vadodara")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "11"
        dr("StateName") = UCase("Gujarat")
        dr("DistrictCode") = "110250"
        ' VALSAD at 110250 is Gujarat's last row. Gujarat's rows are alphabetical by name and
        ' rising by code, so either sort keeps this one last.
        dr("DistrictName") = UCase("Valsad")
        dtCode.Rows.Add(dr)

        ' Haryana uses state code 12, with district codes from 120013 to 120190.
        dr = dtCode.NewRow
        dr("StateCode") = "12"
        ' "HARYANA" follows "GUJARAT" in name order, and its code "12" also follows "11". At this
        ' point state order and code order happen to agree.
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120013"
        dr("DistrictName") = UCase("Ambala")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120024"
        dr("DistrictName") = UCase("Bhiwani")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120035"
        dr("DistrictName") = UCase("Faridabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120046"
        ' A starts-with search for FATEH returns FATEHABAD here, FATEHPUR under Uttar Pradesh
        ' (310251) and FATEHGARH SAHIB under Punjab (260131). These are three states for one
        ' prefix.
        dr("DistrictName") = UCase("Fatehabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120050"
        ' "GURGAON" is stored under code 120050. Because codes do not step by one, the row after
        ' it is 120061, not 120051.
        dr("DistrictName") = UCase("Gurgaon")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120061"
        dr("DistrictName") = UCase("Hisar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120072"
        dr("DistrictName") = UCase("Jhajjar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120083"
        dr("DistrictName") = UCase("Jind")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120094"
        dr("DistrictName") = UCase("Kaithal")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120105"
        dr("DistrictName") = UCase("Karnal")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120116"
        dr("DistrictName") = UCase("Kurukshetra")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120120"
        dr("DistrictName") = UCase("Mahendragarh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120131"
        dr("DistrictName") = UCase("Panchkula")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120142"
        dr("DistrictName") = UCase("Panipat")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120153"
        dr("DistrictName") = UCase("Rewari")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120164"
        dr("DistrictName") = UCase("Rohtak")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120175"
        dr("DistrictName") = UCase("Sirsa")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120186"
        dr("DistrictName") = UCase("Sonipat")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "12"
        dr("StateName") = UCase("Haryana")
        dr("DistrictCode") = "120190"
        ' YAMUNANAGAR at 120190 closes Haryana. The name also contains the letters UNA, the name
        ' of a Himachal Pradesh district further down.
        dr("DistrictName") = UCase("Yamunanagar")
        dtCode.Rows.Add(dr)

        ' Himachal Pradesh uses state code 13, with district codes from 130012 to 130126.
        dr = dtCode.NewRow
        dr("StateCode") = "13"
        ' "HIMACHAL PRADESH" ends in the same word as " ANDHRA PRADESH", "ARUNACHAL PRADESH",
        ' "MADHYA PRADESH" and "UTTAR PRADESH". A search on PRADESH alone does not identify a
        ' state.
        dr("StateName") = UCase("Himachal Pradesh")
        dr("DistrictCode") = "130012"
        ' This is the second BILASPUR in table order. A scan that stops at the first match in
        ' table order finds Chhattisgarh's 330024. After sorting by DistrictCode it finds this row
        ' first, because "13" sorts before "33".
        dr("DistrictName") = UCase("Bilaspur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "13"
        dr("StateName") = UCase("Himachal Pradesh")
        dr("DistrictCode") = "130023"
        dr("DistrictName") = UCase("Chamba")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "13"
        dr("StateName") = UCase("Himachal Pradesh")
        dr("DistrictCode") = "130034"
        ' The district name HAMIRPUR also appears under Uttar Pradesh as 310321. A match on the
        ' name alone is ambiguous between the two states.
        dr("DistrictName") = UCase("Hamirpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "13"
        dr("StateName") = UCase("Himachal Pradesh")
        dr("DistrictCode") = "130045"
        dr("DistrictName") = UCase("Kangra")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "13"
        dr("StateName") = UCase("Himachal Pradesh")
        dr("DistrictCode") = "130056"
        dr("DistrictName") = UCase("Kinnaur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "13"
        dr("StateName") = UCase("Himachal Pradesh")
        dr("DistrictCode") = "130060"
        dr("DistrictName") = UCase("Kullu")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "13"
        dr("StateName") = UCase("Himachal Pradesh")
        dr("DistrictCode") = "130071"
        ' The ampersand is kept in "LAHAUL & SPITI". Input using the word AND in its place does
        ' not match this row.
        dr("DistrictName") = UCase("Lahaul & Spiti")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "13"
        dr("StateName") = UCase("Himachal Pradesh")
        dr("DistrictCode") = "130082"
        dr("DistrictName") = UCase("Mandi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "13"
        dr("StateName") = UCase("Himachal Pradesh")
        dr("DistrictCode") = "130093"
        dr("DistrictName") = UCase("Shimla")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "13"
        dr("StateName") = UCase("Himachal Pradesh")
        dr("DistrictCode") = "130104"
        dr("DistrictName") = UCase("Sirmaur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "13"
        dr("StateName") = UCase("Himachal Pradesh")
        dr("DistrictCode") = "130115"
        dr("DistrictName") = UCase("Solan")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "13"
        dr("StateName") = UCase("Himachal Pradesh")
        dr("DistrictCode") = "130126"
        ' UNA is three letters and also occurs inside JUNAGADH (110106) and YAMUNANAGAR (120190).
        ' A contains search for UNA returns those rows too, while an exact match returns only
        ' 130126.
        dr("DistrictName") = UCase("Una")
        dtCode.Rows.Add(dr)

        ' Jammu & Kashmir uses state code 14, with district codes from 140011 to 140140.
        dr = dtCode.NewRow
        dr("StateCode") = "14"
        ' "JAMMU & KASHMIR" keeps its ampersand. The state name also begins with the name of one
        ' of its own districts, JAMMU.
        dr("StateName") = UCase("Jammu & Kashmir")
        dr("DistrictCode") = "140011"
        ' ANANTNAG here and ANANTAPUR under Andhra Pradesh (020020) share the prefix ANANT, so a
        ' starts-with search on it returns rows from two states.
        dr("DistrictName") = UCase("Anantnag")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "14"
        dr("StateName") = UCase("Jammu & Kashmir")
        dr("DistrictCode") = "140022"
        ' BUDGAM (140022) comes before BARAMULLA (140033). This state's rows follow code order,
        ' not alphabetical order, so a sorted name list needs its own sort.
        dr("DistrictName") = UCase("Budgam")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "14"
        dr("StateName") = UCase("Jammu & Kashmir")
        dr("DistrictCode") = "140033"
        dr("DistrictName") = UCase("Baramulla")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "14"
        dr("StateName") = UCase("Jammu & Kashmir")
        dr("DistrictCode") = "140044"
        dr("DistrictName") = UCase("Doda")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "14"
        dr("StateName") = UCase("Jammu & Kashmir")
        dr("DistrictCode") = "140055"
        ' District JAMMU is also the start of the state name JAMMU & KASHMIR. A starts-with search
        ' over both name columns therefore finds every row of state "14", not just this one.
        dr("DistrictName") = UCase("Jammu")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "14"
        dr("StateName") = UCase("Jammu & Kashmir")
        dr("DistrictCode") = "140066"
        dr("DistrictName") = UCase("Kargil")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "14"
        dr("StateName") = UCase("Jammu & Kashmir")
        dr("DistrictCode") = "140070"
        dr("DistrictName") = UCase("Kathua")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "14"
        dr("StateName") = UCase("Jammu & Kashmir")
        dr("DistrictCode") = "140081"
        dr("DistrictName") = UCase("Kupwara")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "14"
        dr("StateName") = UCase("Jammu & Kashmir")
        dr("DistrictCode") = "140092"
        dr("DistrictName") = UCase("Leh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "14"
        dr("StateName") = UCase("Jammu & Kashmir")
        dr("DistrictCode") = "140103"
        dr("DistrictName") = UCase("Poonch")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "14"
        dr("StateName") = UCase("Jammu & Kashmir")
        dr("DistrictCode") = "140114"
        dr("DistrictName") = UCase("Pulwama")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "14"
        dr("StateName") = UCase("Jammu & Kashmir")
        dr("DistrictCode") = "140125"
        dr("DistrictName") = UCase("Rajauri")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "14"
        dr("StateName") = UCase("Jammu & Kashmir")
        dr("DistrictCode") = "140136"
        dr("DistrictName") = UCase("Srinagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "14"
        dr("StateName") = UCase("Jammu & Kashmir")
        dr("DistrictCode") = "140140"
        dr("DistrictName") = UCase("Udhampur")
        ' UDHAMPUR at 140140 is the last Jammu & Kashmir row. Code "14" resumes in the next block
        ' at "15" only after the Jharkhand rows, whose code is "35".
        dtCode.Rows.Add(dr)

        ' Jharkhand sits after Jammu & Kashmir because of its name, though its code is 35. Its
        ' district codes run from 350011 to 350221.
        dr = dtCode.NewRow
        dr("StateCode") = "35"
        ' "JHARKHAND" is stored with state code "35". Code that takes the state from the first two
        ' characters of a district code must expect "35" between the "14" and "15" blocks.
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350011"
        dr("DistrictName") = UCase("Bokaro")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350022"
        dr("DistrictName") = UCase("Chatra")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350033"
        dr("DistrictName") = UCase("Deoghar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350044"
        dr("DistrictName") = UCase("Dhanbad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350055"
        dr("DistrictName") = UCase("Dumka")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350066"
        ' EAST SINGHBHUM pairs with WEST SINGHBHUM at 350221, so a contains search on SINGHBHUM
        ' returns both. Only the first word or the code separates them.
        dr("DistrictName") = UCase("East Singhbhum")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350070"
        dr("DistrictName") = UCase("Garhwa")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350081"
        dr("DistrictName") = UCase("Giridih")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350092"
        dr("DistrictName") = UCase("Godda")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350103"
        dr("DistrictName") = UCase("Gumla")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350114"
        ' The spelling stored is "HAZARIBAG". Input ending in an extra H does not match it
        ' exactly.
        dr("DistrictName") = UCase("Hazaribag")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350125"
        dr("DistrictName") = UCase("Jamtara")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350136"
        dr("DistrictName") = UCase("Koderma")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350140"
        dr("DistrictName") = UCase("Latehar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350151"
        dr("DistrictName") = UCase("Lohardaga")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350162"
        dr("DistrictName") = UCase("Pakur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350173"
        dr("DistrictName") = UCase("Palamu")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350184"
        dr("DistrictName") = UCase("Ranchi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350195"
        dr("DistrictName") = UCase("Sahibganj")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350206"
        dr("DistrictName") = UCase("Seraikela")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350210"
        dr("DistrictName") = UCase("Simdega")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "35"
        dr("StateName") = UCase("Jharkhand")
        dr("DistrictCode") = "350221"
        dr("DistrictName") = UCase("West Singhbhum")
        ' WEST SINGHBHUM at 350221 closes Jharkhand. The next block starts Karnataka with state
        ' code "15".
        dtCode.Rows.Add(dr)

        ' Karnataka uses state code 15, with district codes from 150010 to 150275.
        dr = dtCode.NewRow
        dr("StateCode") = "15"
        ' "KARNATAKA" uses code "15", following "14" numerically. The Jharkhand rows with "35" sit
        ' between them only because of the name order.
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150010"
        dr("DistrictName") = UCase("Bagalkot")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150021"
        ' BANGALORE is also the start of BANGALORE RURAL at 150032. A starts-with search for
        ' BANGALORE returns both rows, and only the exact name picks this one.
        dr("DistrictName") = UCase("Bangalore")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150032"
        ' The inner space stays after UCase, giving "BANGALORE RURAL". It sorts after BANGALORE
        ' because the shorter name is a prefix of this one.
        dr("DistrictName") = UCase("Bangalore Rural")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150043"
        dr("DistrictName") = UCase("Belgaum")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150054"
        dr("DistrictName") = UCase("Bellary")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150065"
        dr("DistrictName") = UCase("Bidar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150076"
        ' BIJAPUR here and BIJNOR under Uttar Pradesh (310155) share the prefix BIJ. Prefix
        ' matching needs the state code to keep them apart.
        dr("DistrictName") = UCase("Bijapur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150080"
        dr("DistrictName") = UCase("Chamrajnagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150091"
        dr("DistrictName") = UCase("Chickmagalur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150102"
        dr("DistrictName") = UCase("Chitradurga")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150113"
        dr("DistrictName") = UCase("Davangere")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150124"
        dr("DistrictName") = UCase("Dharwad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150135"
        dr("DistrictName") = UCase("Gadag")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150146"
        dr("DistrictName") = UCase("Gulbarga")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150150"
        dr("DistrictName") = UCase("Hassan")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150161"
        dr("DistrictName") = UCase("Haveri")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150172"
        dr("DistrictName") = UCase("Kodagu")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150183"
        dr("DistrictName") = UCase("Kolar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150194"
        dr("DistrictName") = UCase("Koppal")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150205"
        dr("DistrictName") = UCase("Mandya")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150216"
        dr("DistrictName") = UCase("Mysore")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150220"
        ' NORTH KANNADA pairs with SOUTH KANNADA at 150253. Because the direction word comes
        ' first, these two rows sort apart, under N and S.
        dr("DistrictName") = UCase("North Kannada")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150231"
        dr("DistrictName") = UCase("Raichur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150242"
        dr("DistrictName") = UCase("Shimoga")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150253"
        dr("DistrictName") = UCase("South Kannada")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150264"
        dr("DistrictName") = UCase("Tumkur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "15"
        dr("StateName") = UCase("Karnataka")
        dr("DistrictCode") = "150275"
        ' UDUPI at 150275 is Karnataka's last row. The state's rows are alphabetical and rising by
        ' code.
        dr("DistrictName") = UCase("Udupi")
        dtCode.Rows.Add(dr)

        ' Kerala uses state code 16, with district codes from 160016 to 160145.
        dr = dtCode.NewRow
        dr("StateCode") = "16"
        ' "KERALA" is stored with code "16". Each of its rows repeats both values, which is what a
        ' filter on either column relies on.
        dr("StateName") = UCase("Kerala")
        dr("DistrictCode") = "160016"
        ' "ALAPPUZHA" opens Kerala at 160016. Like the other first codes, it does not end in 0 or
        ' 1, so no code can be assumed from a state code plus a fixed suffix.
        dr("DistrictName") = UCase("Alappuzha")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "16"
        dr("StateName") = UCase("Kerala")
        dr("DistrictCode") = "160020"
        dr("DistrictName") = UCase("Ernakulam")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "16"
        dr("StateName") = UCase("Kerala")
        dr("DistrictCode") = "160031"
        dr("DistrictName") = UCase("Idukki")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "16"
        dr("StateName") = UCase("Kerala")
        dr("DistrictCode") = "160042"
        dr("DistrictName") = UCase("Kannur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "16"
        dr("StateName") = UCase("Kerala")
        dr("DistrictCode") = "160053"
        dr("DistrictName") = UCase("Kasargod")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "16"
        dr("StateName") = UCase("Kerala")
        dr("DistrictCode") = "160064"
        dr("DistrictName") = UCase("Kollam")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "16"
        dr("StateName") = UCase("Kerala")
        dr("DistrictCode") = "160075"
        dr("DistrictName") = UCase("Kottayam")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "16"
        dr("StateName") = UCase("Kerala")
        dr("DistrictCode") = "160086"
        dr("DistrictName") = UCase("Kozhikode")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "16"
        dr("StateName") = UCase("Kerala")
        dr("DistrictCode") = "160090"
        dr("DistrictName") = UCase("Malappuram")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "16"
        dr("StateName") = UCase("Kerala")
        dr("DistrictCode") = "160101"
        dr("DistrictName") = UCase("Palakkad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "16"
        dr("StateName") = UCase("Kerala")
        dr("DistrictCode") = "160112"
        dr("DistrictName") = UCase("Pathanamthitta")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "16"
        dr("StateName") = UCase("Kerala")
        dr("DistrictCode") = "160123"
        ' THIRUVANANTHAPURAM is spelt with TH, while the Tamil Nadu names TIRUCHIRAPPALLI,
        ' TIRUNELVELI, TIRUVALLUR, TIRUVANNAMALAI and TIRUVARUR use TIRU. A starts-with search on
        ' TIRU misses this row.
        dr("DistrictName") = UCase("Thiruvananthapuram")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "16"
        dr("StateName") = UCase("Kerala")
        dr("DistrictCode") = "160134"
        dr("DistrictName") = UCase("Thrissur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "16"
        dr("StateName") = UCase("Kerala")
        dr("DistrictCode") = "160145"
        dr("DistrictName") = UCase("Wayanad")
        ' WAYANAD at 160145 is Kerala's last row. The blank lines after it do not change the
        ' table.
        dtCode.Rows.Add(dr)


        ' Lakhswadeep, code 17, has a single district, 170015, with the same name as the state.
        dr = dtCode.NewRow
        dr("StateCode") = "17"
        dr("StateName") = UCase("Lakhswadeep")
        dr("DistrictCode") = "170015"
        dr("DistrictName") = UCase("Lakhswadeep")
        ' This is the only row with StateCode "17". The state is stored in the spelling
        ' "LAKHSWADEEP", and only that spelling matches.
        dtCode.Rows.Add(dr)

        ' Madhya Pradesh uses state code 18, with district codes from 180014 to 180482.
        dr = dtCode.NewRow
        dr("StateCode") = "18"
        ' "MADHYA PRADESH" uses code "18". Its rows start at 180014, and its block is one of the
        ' longest in the table.
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180014"
        dr("DistrictName") = UCase("Anuppur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180025"
        dr("DistrictName") = UCase("Ashoknagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180036"
        dr("DistrictName") = UCase("Balaghat")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180040"
        dr("DistrictName") = UCase("Barwani")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180051"
        dr("DistrictName") = UCase("Betul")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180062"
        dr("DistrictName") = UCase("Bhind")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180073"
        dr("DistrictName") = UCase("Bhopal")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180084"
        dr("DistrictName") = UCase("Burhanpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180095"
        dr("DistrictName") = UCase("Chhatarpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180106"
        dr("DistrictName") = UCase("Chhindwara")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180110"
        dr("DistrictName") = UCase("Damoh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180121"
        dr("DistrictName") = UCase("Datia")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180132"
        dr("DistrictName") = UCase("Dewas")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180143"
        dr("DistrictName") = UCase("Dhar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180154"
        dr("DistrictName") = UCase("Dindori")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180165"
        dr("DistrictName") = UCase("Guna")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180176"
        dr("DistrictName") = UCase("Gwalior")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180180"
        dr("DistrictName") = UCase("Harda")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180191"
        dr("DistrictName") = UCase("Hoshangabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180202"
        dr("DistrictName") = UCase("Indore")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180213"
        dr("DistrictName") = UCase("Jabalpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180224"
        dr("DistrictName") = UCase("Jhabua")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180235"
        dr("DistrictName") = UCase("Katni")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180246"
        dr("DistrictName") = UCase("Khandwa")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180250"
        dr("DistrictName") = UCase("Khargone")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180261"
        dr("DistrictName") = UCase("Mandla")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180272"
        ' A starts-with search for MAND returns MANDSAUR here, MANDLA (180261), MANDI under
        ' Himachal Pradesh (130082) and MANDYA under Karnataka (150205). The prefix spans three
        ' states.
        dr("DistrictName") = UCase("Mandsaur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180283"
        dr("DistrictName") = UCase("Morena")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180294"
        dr("DistrictName") = UCase("Narsinghpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180305"
        dr("DistrictName") = UCase("Neemuch")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180316"
        dr("DistrictName") = UCase("Panna")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180320"
        dr("DistrictName") = UCase("Raisen")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180331"
        ' RAJGARH differs from RAIGARH (330131 and 190260) by one letter. Exact matching keeps
        ' them apart, but a sounds-like or fuzzy match would confuse them.
        dr("DistrictName") = UCase("Rajgarh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180342"
        dr("DistrictName") = UCase("Ratlam")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180353"
        dr("DistrictName") = UCase("Rewa")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180364"
        dr("DistrictName") = UCase("Sagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180375"
        dr("DistrictName") = UCase("Satna")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180386"
        dr("DistrictName") = UCase("Sehore")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180390"
        dr("DistrictName") = UCase("Seoni")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180401"
        dr("DistrictName") = UCase("Shahdol")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180412"
        dr("DistrictName") = UCase("Shajapur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180423"
        dr("DistrictName") = UCase("Sheopur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180434"
        dr("DistrictName") = UCase("Shivpuri")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180445"
        dr("DistrictName") = UCase("Sidhi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180456"
        dr("DistrictName") = UCase("Tikamgarh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180460"
        dr("DistrictName") = UCase("Ujjain")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180471"
        dr("DistrictName") = UCase("Umaria")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "18"
        dr("StateName") = UCase("Madhya Pradesh")
        dr("DistrictCode") = "180482"
        ' VIDISHA at 180482 closes Madhya Pradesh, after which the table has two blank lines and
        ' then Maharashtra.
        dr("DistrictName") = UCase("Vidisha")
        dtCode.Rows.Add(dr)


        ' Maharashtra uses state code 19, with district codes from 190013 to 190352.
        dr = dtCode.NewRow
        dr("StateCode") = "19"
        ' "MAHARASHTRA" uses code "19". Its block holds the second copies of AURANGABAD and
        ' RAIGARH, which were both added earlier under other states.
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190013"
        dr("DistrictName") = UCase("Ahmednagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190024"
        dr("DistrictName") = UCase("Akola")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190035"
        dr("DistrictName") = UCase("Amravati")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190046"
        ' This second AURANGABAD comes after Bihar's 050024 in table order and also has the higher
        ' code. A first-match lookup by name returns Bihar's row under either order.
        dr("DistrictName") = UCase("Aurangabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190050"
        ' "BANDRA SUBURBAN" is stored with its inner space. It sits between AURANGABAD and BEED,
        ' so Maharashtra's rows stay alphabetical here.
        dr("DistrictName") = UCase("Bandra Suburban")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190061"
        dr("DistrictName") = UCase("Beed")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190072"
        dr("DistrictName") = UCase("Bhandara")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190083"
        dr("DistrictName") = UCase("Buldhana")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190094"
        dr("DistrictName") = UCase("Chandrapur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190105"
        dr("DistrictName") = UCase("Dhule")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190116"
        dr("DistrictName") = UCase("Gadchiroli")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190120"
        dr("DistrictName") = UCase("Gondia")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190131"
        dr("DistrictName") = UCase("Hingoli")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190142"
        dr("DistrictName") = UCase("Jalgaon")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190153"
        dr("DistrictName") = UCase("Jalna")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190164"
        dr("DistrictName") = UCase("Kolhapur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190175"
        dr("DistrictName") = UCase("Latur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190186"
        ' "MUMBAI" at 190186 is followed by NAGPUR at 190190. That gap of four shows again that
        ' codes cannot be derived by counting.
        dr("DistrictName") = UCase("Mumbai")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190190"
        dr("DistrictName") = UCase("Nagpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190201"
        dr("DistrictName") = UCase("Nanded")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190212"
        dr("DistrictName") = UCase("Nandurbar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190223"
        dr("DistrictName") = UCase("Nashik")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190234"
        dr("DistrictName") = UCase("Osmanabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190245"
        dr("DistrictName") = UCase("Parbhani")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190256"
        dr("DistrictName") = UCase("Pune")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190260"
        ' This is the second RAIGARH. In table order a first-match lookup finds Chhattisgarh's
        ' 330131. After sorting by DistrictCode it finds this row first, because "19" sorts before
        ' "33".
        dr("DistrictName") = UCase("Raigarh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190271"
        dr("DistrictName") = UCase("Ratnagiri")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190282"
        dr("DistrictName") = UCase("Sangli")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190293"
        dr("DistrictName") = UCase("Satara")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190304"
        dr("DistrictName") = UCase("Sindhudurg")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190315"
        dr("DistrictName") = UCase("Solapur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190326"
        dr("DistrictName") = UCase("Thane")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190330"
        dr("DistrictName") = UCase("Wardha")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190341"
        dr("DistrictName") = UCase("Washim")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "19"
        dr("StateName") = UCase("Maharashtra")
        dr("DistrictCode") = "190352"
        ' YAVATMAL at 190352 closes Maharashtra. The state's rows are alphabetical by name and
        ' rising by code.
        dr("DistrictName") = UCase("Yavatmal")
        dtCode.Rows.Add(dr)

        ' Manipur uses state code 20, with district codes from 200012 to 200093.
        dr = dtCode.NewRow
        dr("StateCode") = "20"
        dr("StateName") = UCase("Manipur")
        dr("DistrictCode") = "200012"
        dr("DistrictName") = UCase("Bishnupur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "20"
        dr("StateName") = UCase("Manipur")
        dr("DistrictCode") = "200023"
        dr("DistrictName") = UCase("Chandel")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "20"
        dr("StateName") = UCase("Manipur")
        dr("DistrictCode") = "200034"
        dr("DistrictName") = UCase("Churachandpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "20"
        dr("StateName") = UCase("Manipur")
        dr("DistrictCode") = "200045"
        ' The direction word here comes last, as in IMPHAL EAST and IMPHAL WEST (200056).
        ' Elsewhere it comes first, as in EAST GARO HILLS, so a search by a leading direction word
        ' misses these two rows.
        dr("DistrictName") = UCase("Imphal East")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "20"
        dr("StateName") = UCase("Manipur")
        dr("DistrictCode") = "200056"
        dr("DistrictName") = UCase("Imphal West")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "20"
        dr("StateName") = UCase("Manipur")
        dr("DistrictCode") = "200060"
        dr("DistrictName") = UCase("Senapati")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "20"
        dr("StateName") = UCase("Manipur")
        dr("DistrictCode") = "200071"
        dr("DistrictName") = UCase("Tamenglong")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "20"
        dr("StateName") = UCase("Manipur")
        dr("DistrictCode") = "200082"
        dr("DistrictName") = UCase("Thoubal")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "20"
        dr("StateName") = UCase("Manipur")
        dr("DistrictCode") = "200093"
        dr("DistrictName") = UCase("Ukhrul")
        ' UKHRUL at 200093 is Manipur's last row. A filter on StateCode = '20' returns the block
        ' from BISHNUPUR to here.
        dtCode.Rows.Add(dr)

        ' Meghalaya uses state code 21, with district codes from 210011 to 210070.
        dr = dtCode.NewRow
        dr("StateCode") = "21"
        dr("StateName") = UCase("Meghalaya")
        dr("DistrictCode") = "210011"
        ' EAST GARO HILLS pairs with SOUTH GARO HILLS (210055) and WEST GARO HILLS (210066). A
        ' contains search on GARO HILLS returns all three rows.
        dr("DistrictName") = UCase("East Garo Hills")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "21"
        dr("StateName") = UCase("Meghalaya")
        dr("DistrictCode") = "210022"
        dr("DistrictName") = UCase("East Khasi Hills")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "21"
        dr("StateName") = UCase("Meghalaya")
        dr("DistrictCode") = "210033"
        ' JAINTIA HILLS is the one Meghalaya name with HILLS and no direction word. RI BHOI at
        ' 210044 is the only row in this state without HILLS.
        dr("DistrictName") = UCase("Jaintia Hills")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "21"
        dr("StateName") = UCase("Meghalaya")
        dr("DistrictCode") = "210044"
        dr("DistrictName") = UCase("Ri Bhoi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "21"
        dr("StateName") = UCase("Meghalaya")
        dr("DistrictCode") = "210055"
        dr("DistrictName") = UCase("South Garo Hills")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "21"
        dr("StateName") = UCase("Meghalaya")
        dr("DistrictCode") = "210066"
        dr("DistrictName") = UCase("West Garo Hills")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "21"
        dr("StateName") = UCase("Meghalaya")
        dr("DistrictCode") = "210070"
        dr("DistrictName") = UCase("West Khasi Hills")
        ' WEST KHASI HILLS at 210070 pairs with EAST KHASI HILLS at 210022 and closes Meghalaya.
        dtCode.Rows.Add(dr)

        ' Mizoram uses state code 22, with district codes from 220010 to 220080.
        dr = dtCode.NewRow
        dr("StateCode") = "22"
        dr("StateName") = UCase("Mizoram")
        dr("DistrictCode") = "220010"
        ' "AIZAWL" opens Mizoram at 220010. The state's eight rows run alphabetically up to
        ' SERCHHIP.
        dr("DistrictName") = UCase("Aizawl")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "22"
        dr("StateName") = UCase("Mizoram")
        dr("DistrictCode") = "220021"
        dr("DistrictName") = UCase("Champhai")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "22"
        dr("StateName") = UCase("Mizoram")
        dr("DistrictCode") = "220032"
        dr("DistrictName") = UCase("Kolasib")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "22"
        dr("StateName") = UCase("Mizoram")
        dr("DistrictCode") = "220043"
        dr("DistrictName") = UCase("Lawngtlai")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "22"
        dr("StateName") = UCase("Mizoram")
        dr("DistrictCode") = "220054"
        dr("DistrictName") = UCase("Lunglei")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "22"
        dr("StateName") = UCase("Mizoram")
        dr("DistrictCode") = "220065"
        dr("DistrictName") = UCase("Mamit")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "22"
        dr("StateName") = UCase("Mizoram")
        dr("DistrictCode") = "220076"
        dr("DistrictName") = UCase("Saiha")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "22"
        dr("StateName") = UCase("Mizoram")
        dr("DistrictCode") = "220080"
        dr("DistrictName") = UCase("Serchhip")
        ' SERCHHIP at 220080 is Mizoram's last row. The next block switches to state "23".
        dtCode.Rows.Add(dr)

        ' Nagaland uses state code 23, with district codes from 230016 to 230086.
        dr = dtCode.NewRow
        dr("StateCode") = "23"
        dr("StateName") = UCase("Nagaland")
        dr("DistrictCode") = "230016"
        ' "DIMAPUR" opens Nagaland at 230016. The state keeps name order and code order together
        ' down to ZUNHEBOTO.
        dr("DistrictName") = UCase("Dimapur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "23"
        dr("StateName") = UCase("Nagaland")
        dr("DistrictCode") = "230020"
        dr("DistrictName") = UCase("Kohima")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "23"
        dr("StateName") = UCase("Nagaland")
        dr("DistrictCode") = "230031"
        dr("DistrictName") = UCase("Mokokchung")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "23"
        dr("StateName") = UCase("Nagaland")
        dr("DistrictCode") = "230042"
        dr("DistrictName") = UCase("Mon")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "23"
        dr("StateName") = UCase("Nagaland")
        dr("DistrictCode") = "230053"
        dr("DistrictName") = UCase("Phek")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "23"
        dr("StateName") = UCase("Nagaland")
        dr("DistrictCode") = "230064"
        dr("DistrictName") = UCase("Tuensang")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "23"
        dr("StateName") = UCase("Nagaland")
        dr("DistrictCode") = "230075"
        dr("DistrictName") = UCase("Wokha")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "23"
        dr("StateName") = UCase("Nagaland")
        dr("DistrictCode") = "230086"
        dr("DistrictName") = UCase("Zunheboto")
        ' ZUNHEBOTO at 230086 closes Nagaland. The next state in name order, Orissa, also comes
        ' next in code, "24".
        dtCode.Rows.Add(dr)

        ' Orissa uses state code 24, with district codes from 240015 to 240306.
        dr = dtCode.NewRow
        dr("StateCode") = "24"
        ' The state is stored as "ORISSA", and only that spelling matches a lookup by StateName.
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240015"
        dr("DistrictName") = UCase("Angul")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240026"
        dr("DistrictName") = UCase("Balangir")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240030"
        dr("DistrictName") = UCase("Baleswar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240041"
        dr("DistrictName") = UCase("Bargarh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240052"
        dr("DistrictName") = UCase("Bhadrak")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240063"
        dr("DistrictName") = UCase("Boudh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240074"
        dr("DistrictName") = UCase("Cuttack")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240085"
        dr("DistrictName") = UCase("Debagarh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240096"
        dr("DistrictName") = UCase("Dhenkanal")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240100"
        dr("DistrictName") = UCase("Gajapati")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240111"
        dr("DistrictName") = UCase("Ganjam")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240122"
        dr("DistrictName") = UCase("Jagatsinghapur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240133"
        ' JAJAPUR (240133) and JAGATSINGHAPUR (240122) share the prefix JA and both end in PUR.
        ' They differ in the third letter, which is why the longer name sorts first.
        dr("DistrictName") = UCase("Jajapur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240144"
        dr("DistrictName") = UCase("Jharsuguda")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240155"
        dr("DistrictName") = UCase("Kalahandi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240166"
        dr("DistrictName") = UCase("Kandhamal")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240170"
        ' KENDRAPARA (240170) and KENDUJHAR (240181) share the prefix KEND. A starts-with search
        ' on it returns both Orissa rows.
        dr("DistrictName") = UCase("Kendrapara")
        dtCode.Rows.Add(dr)


        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240181"
        ' KENDUJHAR follows the two blank lines above. Blank lines add nothing to the table, and
        ' only the NewRow and Add pair here creates this row.
        dr("DistrictName") = UCase("Kendujhar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240192"
        dr("DistrictName") = UCase("Khordha")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240203"
        dr("DistrictName") = UCase("Koraput")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240214"
        dr("DistrictName") = UCase("Malkangiri")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240225"
        dr("DistrictName") = UCase("Mayurbhanj")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240236"
        dr("DistrictName") = UCase("Nabarangapur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240240"
        dr("DistrictName") = UCase("Nayagarh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240251"
        dr("DistrictName") = UCase("Nuapada")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240262"
        dr("DistrictName") = UCase("Puri")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240273"
        dr("DistrictName") = UCase("Rayagada")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240284"
        dr("DistrictName") = UCase("Sambalpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240295"
        dr("DistrictName") = UCase("Sonapur")
        ' A starts-with search for SON returns SONAPUR here, SONIPAT (120186), SONITPUR (040224)
        ' and SONBHADRA (310671). These are four states for one prefix.
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "24"
        dr("StateName") = UCase("Orissa")
        dr("DistrictCode") = "240306"
        dr("DistrictName") = UCase("Sundergarh")
        ' SUNDERGARH at 240306 closes Orissa. The state's rows are alphabetical and rising by code
        ' from ANGUL.
        dtCode.Rows.Add(dr)

        ' Pondicherry uses state code 25, with district codes from 250014 to 250040. Its district
        ' 250036 carries the same name as the state.
        dr = dtCode.NewRow
        dr("StateCode") = "25"
        ' "PONDICHERRY" appears in both name columns of one of its four rows, 250036. It appears
        ' only as StateName on the others.
        dr("StateName") = UCase("Pondicherry")
        dr("DistrictCode") = "250014"
        dr("DistrictName") = UCase("Karaikal")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "25"
        dr("StateName") = UCase("Pondicherry")
        dr("DistrictCode") = "250025"
        dr("DistrictName") = UCase("Mahe")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "25"
        dr("StateName") = UCase("Pondicherry")
        dr("DistrictCode") = "250036"
        ' Both name columns of this row hold "PONDICHERRY". A search across both columns finds
        ' this row twice, and it finds the other three Pondicherry rows through StateName alone.
        dr("DistrictName") = UCase("Pondicherry")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "25"
        dr("StateName") = UCase("Pondicherry")
        dr("DistrictCode") = "250040"
        dr("DistrictName") = UCase("Yanam")
        ' YANAM at 250040 closes Pondicherry. A filter on StateCode = '25' returns these four
        ' rows.
        dtCode.Rows.Add(dr)

        ' Punjab uses state code 26, with district codes from 260013 to 260201. Within this state
        ' the rows are not in code order: Barnala 260201 comes third and Mohali 260186 comes
        ' before Muktsar 260164. Nothing here may rely on district codes rising row by row.
        dr = dtCode.NewRow
        dr("StateCode") = "26"
        ' "PUNJAB" is repeated on every row of its block. Its district order is the one exception
        ' where codes do not rise row by row.
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260013"
        dr("DistrictName") = UCase("Amritsar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260024"
        ' The spelling stored is "BHATHINDA", and input spelt differently does not match this row
        ' exactly.
        dr("DistrictName") = UCase("Bhathinda")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260201"
        ' BARNALA has Punjab's highest code, 260201, but is the third row. Sorting the table by
        ' DistrictCode moves it to the end of Punjab, after TARN TARAN's 260190.
        dr("DistrictName") = UCase("Barnala")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260035"
        dr("DistrictName") = UCase("Faridkot")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260046"
        dr("DistrictName") = UCase("Firozpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260050"
        dr("DistrictName") = UCase("Gurdaspur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260061"
        dr("DistrictName") = UCase("Hoshiarpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260072"
        dr("DistrictName") = UCase("Jalandhar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260083"
        dr("DistrictName") = UCase("Kapurthala")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260094"
        dr("DistrictName") = UCase("Ludhiana")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260105"
        dr("DistrictName") = UCase("Patiala")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260116"
        dr("DistrictName") = UCase("Rupnagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260120"
        dr("DistrictName") = UCase("Sangrur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260131"
        ' FATEHGARH SAHIB comes after SANGRUR, so Punjab's rows are not alphabetical by name
        ' either. Both sorts reorder this block.
        dr("DistrictName") = UCase("Fatehgarh Sahib")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260142"
        dr("DistrictName") = UCase("Mansa")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260153"
        dr("DistrictName") = UCase("Moga")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260186"
        ' MOHALI (260186) is added before MUKTSAR (260164). Sorting by DistrictCode places
        ' MUKTSAR, NAWANSHAHR (260175) and then MOHALI in that order.
        dr("DistrictName") = UCase("Mohali")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260164"
        ' MUKTSAR's 260164 is lower than the 260186 added just before it. Code that assumes each
        ' new row's code exceeds the last one's fails here.
        dr("DistrictName") = UCase("Muktsar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260175"
        dr("DistrictName") = UCase("Nawanshahr")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "26"
        dr("StateName") = UCase("Punjab")
        dr("DistrictCode") = "260190"
        dr("DistrictName") = UCase("Tarn Taran")
        ' TARN TARAN is Punjab's last row in table order, but 260190 is not its highest code;
        ' BARNALA's 260201 is.
        dtCode.Rows.Add(dr)

        ' Rajasthan uses state code 27, with district codes from 270012 to 270325.
        dr = dtCode.NewRow
        dr("StateCode") = "27"
        ' "RAJASTHAN" uses code "27". Its rows start at AJMER, 270012, and stay in name and code
        ' order to UDAIPUR.
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270012"
        dr("DistrictName") = UCase("Ajmer")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270023"
        dr("DistrictName") = UCase("Alwar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270034"
        dr("DistrictName") = UCase("Banswara")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270045"
        dr("DistrictName") = UCase("Baran")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270056"
        dr("DistrictName") = UCase("Barmer")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270060"
        dr("DistrictName") = UCase("Bharatpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270071"
        dr("DistrictName") = UCase("Bhilwara")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270082"
        dr("DistrictName") = UCase("Bikaner")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270093"
        dr("DistrictName") = UCase("Bundi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270104"
        dr("DistrictName") = UCase("Chittorgarh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270115"
        dr("DistrictName") = UCase("Churu")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270126"
        dr("DistrictName") = UCase("Dausa")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270130"
        dr("DistrictName") = UCase("Dholpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270141"
        dr("DistrictName") = UCase("Dungarpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270152"
        ' The name is stored as one word, "GANGANAGAR". Input with a space or a prefix added
        ' before it does not match this row.
        dr("DistrictName") = UCase("Ganganagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270163"
        dr("DistrictName") = UCase("Hanumangarh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270174"
        dr("DistrictName") = UCase("Jaipur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270185"
        dr("DistrictName") = UCase("Jaisalmer")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270196"
        dr("DistrictName") = UCase("Jalor")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270200"
        dr("DistrictName") = UCase("Jhalawar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270211"
        dr("DistrictName") = UCase("Jhunjhunu")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270222"
        dr("DistrictName") = UCase("Jodhpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270233"
        dr("DistrictName") = UCase("Karauli")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270244"
        dr("DistrictName") = UCase("Kota")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270255"
        dr("DistrictName") = UCase("Nagaur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270266"
        dr("DistrictName") = UCase("Pali")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270270"
        dr("DistrictName") = UCase("Rajsamand")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270281"
        ' "SAWAI MADHOPUR" keeps its inner space. It sorts between RAJSAMAND and SIKAR because the
        ' comparison reaches the second letter, A, before the space.
        dr("DistrictName") = UCase("Sawai Madhopur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270292"
        dr("DistrictName") = UCase("Sikar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270303"
        dr("DistrictName") = UCase("Sirohi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270314"
        dr("DistrictName") = UCase("Tonk")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "27"
        dr("StateName") = UCase("Rajasthan")
        dr("DistrictCode") = "270325"
        dr("DistrictName") = UCase("Udaipur")
        ' UDAIPUR at 270325 closes Rajasthan. The next block is Sikkim with code "28".
        dtCode.Rows.Add(dr)

        ' Sikkim uses state code 28, with four districts from 280011 to 280044.
        dr = dtCode.NewRow
        dr("StateCode") = "28"
        dr("StateName") = UCase("Sikkim")
        dr("DistrictCode") = "280011"
        ' Each Sikkim district name ends in SIKKIM, so a contains search for SIKKIM on
        ' DistrictName returns all four rows of state "28".
        dr("DistrictName") = UCase("East Sikkim")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "28"
        dr("StateName") = UCase("Sikkim")
        dr("DistrictCode") = "280022"
        dr("DistrictName") = UCase("North Sikkim")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "28"
        dr("StateName") = UCase("Sikkim")
        dr("DistrictCode") = "280033"
        dr("DistrictName") = UCase("South Sikkim")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "28"
        dr("StateName") = UCase("Sikkim")
        dr("DistrictCode") = "280044"
        dr("DistrictName") = UCase("West Sikkim")
        ' WEST SIKKIM at 280044 is Sikkim's last row. A filter on StateCode = '28' returns four
        ' rows.
        dtCode.Rows.Add(dr)

        ' Tamil Nadu uses state code 29, with district codes from 290010 to 290301.
        dr = dtCode.NewRow
        dr("StateCode") = "29"
        ' "TAMIL NADU" uses code "29". Its block starts with CHENNAI at 290010 and keeps name and
        ' code order together.
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290010"
        dr("DistrictName") = UCase("Chennai")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290021"
        dr("DistrictName") = UCase("Coimbatore")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290032"
        ' CUDDALORE here and CUDDAPAH under Andhra Pradesh (020042) share the prefix CUDDA. A
        ' starts-with search returns a row from each state.
        dr("DistrictName") = UCase("Cuddalore")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290043"
        dr("DistrictName") = UCase("Dharmapuri")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290054"
        dr("DistrictName") = UCase("Dindigul")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290065"
        dr("DistrictName") = UCase("Erode")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290076"
        dr("DistrictName") = UCase("Kanchipuram")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290080"
        dr("DistrictName") = UCase("Kanyakumari")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290091"
        dr("DistrictName") = UCase("Karur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290102"
        dr("DistrictName") = UCase("Krishnagiri")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290113"
        dr("DistrictName") = UCase("Madurai")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290124"
        dr("DistrictName") = UCase("Nagapattinam")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290135"
        dr("DistrictName") = UCase("Namakkal")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290146"
        dr("DistrictName") = UCase("Nilgiris")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290150"
        dr("DistrictName") = UCase("Perambalur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290161"
        dr("DistrictName") = UCase("Pudukkottai")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290172"
        dr("DistrictName") = UCase("Ramanathapuram")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290183"
        dr("DistrictName") = UCase("Salem")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290194"
        dr("DistrictName") = UCase("Sivaganga")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290205"
        dr("DistrictName") = UCase("Thanjavur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290216"
        dr("DistrictName") = UCase("Theni")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290220"
        dr("DistrictName") = UCase("Thoothukudi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290231"
        ' Five Tamil Nadu rows start with TIRU: TIRUCHIRAPPALLI, TIRUNELVELI, TIRUVALLUR,
        ' TIRUVANNAMALAI and TIRUVARUR. A short prefix search here yields a list rather than one
        ' row.
        dr("DistrictName") = UCase("Tiruchirappalli")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290242"
        dr("DistrictName") = UCase("Tirunelveli")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290253"
        dr("DistrictName") = UCase("Tiruvallur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290264"
        dr("DistrictName") = UCase("Tiruvannamalai")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290275"
        dr("DistrictName") = UCase("Tiruvarur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290286"
        dr("DistrictName") = UCase("Vellore")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290290"
        dr("DistrictName") = UCase("Viluppuram")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "29"
        dr("StateName") = UCase("Tamil Nadu")
        dr("DistrictCode") = "290301"
        dr("DistrictName") = UCase("Virudhunagar")
        ' VIRUDHUNAGAR at 290301 closes Tamil Nadu. The next block is Tripura with code "30".
        dtCode.Rows.Add(dr)

        ' Tripura uses state code 30, with three districts from 300016 to 300031.
        dr = dtCode.NewRow
        dr("StateCode") = "30"
        dr("StateName") = UCase("Tripura")
        dr("DistrictCode") = "300016"
        dr("DistrictName") = UCase("Dhalai")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "30"
        dr("StateName") = UCase("Tripura")
        dr("DistrictCode") = "300020"
        ' NORTH TRIPURA and SOUTH TRIPURA (300031) both contain the state name. DHALAI at 300016
        ' is the only Tripura row without it.
        dr("DistrictName") = UCase("North Tripura")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "30"
        dr("StateName") = UCase("Tripura")
        dr("DistrictCode") = "300031"
        dr("DistrictName") = UCase("South Tripura")
        ' SOUTH TRIPURA closes Tripura. A filter on StateCode = '30' returns three rows.
        dtCode.Rows.Add(dr)

        ' Uttar Pradesh uses state code 31, with district codes from 310015 to 310704.
        dr = dtCode.NewRow
        dr("StateCode") = "31"
        ' "UTTAR PRADESH" sorts before "UTTARANCHAL" because the space after UTTAR comes before
        ' the letter A, which keeps this block ahead of the Uttaranchal block.
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310015"
        dr("DistrictName") = UCase("Agra")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310026"
        dr("DistrictName") = UCase("Aligarh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310030"
        dr("DistrictName") = UCase("Allahabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310041"
        dr("DistrictName") = UCase("Ambedkar Nagar")
        ' AMBEDKAR NAGAR is one of several names ending in NAGAR, along with GAUTAM BUDDHA NAGAR,
        ' JYOTIBA PHULE NAGAR and UDHAM SINGH NAGAR. A search on that word alone is not selective.
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310052"
        dr("DistrictName") = UCase("Auraiya")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310063"
        dr("DistrictName") = UCase("Azamgarh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310074"
        dr("DistrictName") = UCase("Bagpat")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310085"
        dr("DistrictName") = UCase("Bahraich")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310096"
        dr("DistrictName") = UCase("Ballia")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310100"
        dr("DistrictName") = UCase("Balrampur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310111"
        dr("DistrictName") = UCase("Banda")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310122"
        dr("DistrictName") = UCase("Barabanki")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310133"
        dr("DistrictName") = UCase("Bareilly")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310144"
        dr("DistrictName") = UCase("Basti")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310155"
        dr("DistrictName") = UCase("Bijnor")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310166"
        dr("DistrictName") = UCase("Budaun")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310170"
        dr("DistrictName") = UCase("Bulandshahr")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310181"
        dr("DistrictName") = UCase("Chandauli")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310192"
        dr("DistrictName") = UCase("Chitrakoot")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310203"
        dr("DistrictName") = UCase("Deoria")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310214"
        dr("DistrictName") = UCase("Etah")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310225"
        dr("DistrictName") = UCase("Etawah")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310236"
        dr("DistrictName") = UCase("Faizabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310240"
        dr("DistrictName") = UCase("Farrukhabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310251"
        dr("DistrictName") = UCase("Fatehpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310262"
        dr("DistrictName") = UCase("Firozabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310273"
        ' "GAUTAM BUDDHA NAGAR" keeps both inner spaces. An exact match needs all three words in
        ' this order.
        dr("DistrictName") = UCase("Gautam Buddha Nagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310284"
        dr("DistrictName") = UCase("Ghaziabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310295"
        dr("DistrictName") = UCase("Ghazipur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310306"
        dr("DistrictName") = UCase("Gonda")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310310"
        dr("DistrictName") = UCase("Gorakhpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310321"
        ' This second HAMIRPUR follows Himachal Pradesh's 130034 in table order and has the higher
        ' code. A first-match lookup by name returns the Himachal row under either order.
        dr("DistrictName") = UCase("Hamirpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310332"
        dr("DistrictName") = UCase("Hardoi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310343"
        dr("DistrictName") = UCase("Hathras")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310354"
        dr("DistrictName") = UCase("Jalaun")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310365"
        dr("DistrictName") = UCase("Jaunpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310376"
        dr("DistrictName") = UCase("Jhansi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310380"
        dr("DistrictName") = UCase("Jyotiba Phule Nagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310391"
        dr("DistrictName") = UCase("Kannauj")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310402"
        ' KANPUR DEHAT pairs with KANPUR NAGAR at 310413. A starts-with search for KANPUR returns
        ' both, and only the second word or the code separates them.
        dr("DistrictName") = UCase("Kanpur Dehat")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310413"
        ' KANPUR NAGAR sorts after KANPUR DEHAT because N follows D. The codes 310402 and 310413
        ' keep the same order.
        dr("DistrictName") = UCase("Kanpur Nagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310424"
        dr("DistrictName") = UCase("Kaushambi")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310435"
        dr("DistrictName") = UCase("Kheri")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310446"
        dr("DistrictName") = UCase("Kushinagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310450"
        dr("DistrictName") = UCase("Lalitpur")
        dtCode.Rows.Add(dr)


        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310461"
        dr("DistrictName") = UCase("Lucknow")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310472"
        dr("DistrictName") = UCase("Maharajganj")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310483"
        dr("DistrictName") = UCase("Mahoba")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310494"
        dr("DistrictName") = UCase("Mainpuri")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310505"
        dr("DistrictName") = UCase("Mathura")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310516"
        dr("DistrictName") = UCase("Mau")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310520"
        dr("DistrictName") = UCase("Meerut")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310531"
        dr("DistrictName") = UCase("Mirzapur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310542"
        dr("DistrictName") = UCase("Moradabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310553"
        dr("DistrictName") = UCase("Muzaffarnagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310564"
        dr("DistrictName") = UCase("Pilibhit")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310575"
        dr("DistrictName") = UCase("Pratapgarh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310586"
        dr("DistrictName") = UCase("Rae Bareli")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310590"
        dr("DistrictName") = UCase("Rampur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310601"
        dr("DistrictName") = UCase("Saharanpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310612"
        ' SANT KABIR NAGAR and SANT RAVIDAS NAGAR (310623) share both the first and last word.
        ' They differ only in the middle word.
        dr("DistrictName") = UCase("Sant Kabir Nagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310623"
        dr("DistrictName") = UCase("Sant Ravidas Nagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310634"
        dr("DistrictName") = UCase("Shahjahanpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310645"
        dr("DistrictName") = UCase("Shrawasti")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310656"
        dr("DistrictName") = UCase("Siddharthnagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310660"
        dr("DistrictName") = UCase("Sitapur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310671"
        dr("DistrictName") = UCase("Sonbhadra")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310682"
        dr("DistrictName") = UCase("Sultanpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310693"
        dr("DistrictName") = UCase("Unnao")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "31"
        dr("StateName") = UCase("Uttar Pradesh")
        dr("DistrictCode") = "310704"
        dr("DistrictName") = UCase("Varanasi")
        ' VARANASI at 310704 closes Uttar Pradesh. The next block is Uttaranchal, whose code "34"
        ' is higher than West Bengal's "32" that follows it.
        dtCode.Rows.Add(dr)

        ' Uttaranchal has code 34 but sits before West Bengal, which has code 32, because rows
        ' follow state names. Its district codes run from 340012 to 340130.
        dr = dtCode.NewRow
        dr("StateCode") = "34"
        ' "UTTARANCHAL" is stored with code "34", so the district codes in this block all start
        ' "34".
        dr("StateName") = UCase("Uttaranchal")
        dr("DistrictCode") = "340012"
        dr("DistrictName") = UCase("Almora")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "34"
        dr("StateName") = UCase("Uttaranchal")
        dr("DistrictCode") = "340023"
        dr("DistrictName") = UCase("Bageshwar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "34"
        dr("StateName") = UCase("Uttaranchal")
        dr("DistrictCode") = "340034"
        dr("DistrictName") = UCase("Chamoli")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "34"
        dr("StateName") = UCase("Uttaranchal")
        dr("DistrictCode") = "340045"
        dr("DistrictName") = UCase("Champawat")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "34"
        dr("StateName") = UCase("Uttaranchal")
        dr("DistrictCode") = "340056"
        ' "DEHRA DUN" is stored as two words. Input written as one word, DEHRADUN, does not match
        ' it exactly.
        dr("DistrictName") = UCase("Dehra Dun")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "34"
        dr("StateName") = UCase("Uttaranchal")
        dr("DistrictCode") = "340060"
        dr("DistrictName") = UCase("Haridwar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "34"
        dr("StateName") = UCase("Uttaranchal")
        dr("DistrictCode") = "340071"
        dr("DistrictName") = UCase("Nainital")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "34"
        dr("StateName") = UCase("Uttaranchal")
        dr("DistrictCode") = "340082"
        ' PAURI GARHWAL pairs with TEHRI GARHWAL at 340115. A contains search on GARHWAL returns
        ' both rows.
        dr("DistrictName") = UCase("Pauri Garhwal")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "34"
        dr("StateName") = UCase("Uttaranchal")
        dr("DistrictCode") = "340093"
        dr("DistrictName") = UCase("Pithoragarh")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "34"
        dr("StateName") = UCase("Uttaranchal")
        dr("DistrictCode") = "340104"
        dr("DistrictName") = UCase("Rudraprayag")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "34"
        dr("StateName") = UCase("Uttaranchal")
        dr("DistrictCode") = "340115"
        dr("DistrictName") = UCase("Tehri Garhwal")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "34"
        dr("StateName") = UCase("Uttaranchal")
        dr("DistrictCode") = "340126"
        dr("DistrictName") = UCase("Udham Singh Nagar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "34"
        dr("StateName") = UCase("Uttaranchal")
        dr("DistrictCode") = "340130"
        ' The literal's capital K in the middle makes no difference: UCase stores "UTTARKASHI". It
        ' would store the same value had the literal been "Uttarkashi".
        dr("DistrictName") = UCase("UttarKashi")
        ' UTTARKASHI at 340130 closes Uttaranchal. The next block returns to a lower state code,
        ' "32".
        dtCode.Rows.Add(dr)

        ' West Bengal uses state code 32, with district codes from 320014 to 320191.
        dr = dtCode.NewRow
        dr("StateCode") = "32"
        ' "WEST BENGAL" uses code "32", lower than the "34" just before. A DistrictCode sort moves
        ' this whole block ahead of Uttaranchal's.
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320014"
        dr("DistrictName") = UCase("Bankura")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320025"
        dr("DistrictName") = UCase("Bardhaman")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320036"
        dr("DistrictName") = UCase("Birbhum")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320040"
        dr("DistrictName") = UCase("Cooch Behar")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320051"
        dr("DistrictName") = UCase("Darjiling")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320062"
        ' EAST MIDNAPORE pairs with WEST MIDNAPORE at 320180. A contains search on MIDNAPORE
        ' returns both rows.
        dr("DistrictName") = UCase("East Midnapore")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320073"
        dr("DistrictName") = UCase("Hooghly")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320084"
        dr("DistrictName") = UCase("Howrah")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320095"
        dr("DistrictName") = UCase("Jalpaiguri")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320106"
        dr("DistrictName") = UCase("Malda")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320110"
        dr("DistrictName") = UCase("Murshidabad")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320121"
        dr("DistrictName") = UCase("Nadia")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320132"
        ' Digits pass through UCase unchanged, giving "NORTH 24 PARGANAS". It pairs with SOUTH 24
        ' PARGANAS at 320165.
        dr("DistrictName") = UCase("North 24 Parganas")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320143"
        ' NORTH DINAJPUR pairs with SOUTH DINAJPUR at 320176. With the two 24 PARGANAS rows, West
        ' Bengal has two such North/South pairs.
        dr("DistrictName") = UCase("North Dinajpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320154"
        dr("DistrictName") = UCase("Puruliya")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320165"
        dr("DistrictName") = UCase("South 24 Parganas")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320176"
        dr("DistrictName") = UCase("South Dinajpur")
        dtCode.Rows.Add(dr)

        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        dr("DistrictCode") = "320180"
        dr("DistrictName") = UCase("West Midnapore")
        dtCode.Rows.Add(dr)

        ' Kolkata is added after West Midnapore, so rows within a state are not strictly
        ' alphabetical either. Any sorted display has to sort the table itself.
        dr = dtCode.NewRow
        dr("StateCode") = "32"
        dr("StateName") = UCase("West Bengal")
        ' 320191 is West Bengal's highest code. Code order and row order agree for this row even
        ' though name order does not.
        dr("DistrictCode") = "320191"
        dr("DistrictName") = UCase("Kolkata")
        ' This Add completes West Bengal. Only the Overseas row remains to be added.
        dtCode.Rows.Add(dr)

        ' Overseas, state code 99, is the last row and sits outside the numbering of the other
        ' states. It has one district, 990010, whose name is the same as the state name.
        dr = dtCode.NewRow
        dr("StateCode") = "99"
        ' "OVERSEAS" is stored as the state name with code "99". Any code that treats StateName as
        ' a real state must allow for this entry.
        dr("StateName") = UCase("Overseas")
        dr("DistrictCode") = "990010"
        dr("DistrictName") = UCase("Overseas")
        ' This is the last Rows.Add. No AcceptChanges follows, so every row leaves this method
        ' with RowState Added, and GetChanges or a RowState check would report the whole list as
        ' new.
        dtCode.Rows.Add(dr)

        ' The default cursor comes back only after the last row is added. The busy cursor covers
        ' the whole build, including any rows added before this line.
        Me.Cursor = Cursors.Default

    End Sub


End Class
