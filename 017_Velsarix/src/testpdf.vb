' Holds test handlers for a form, each run by a button click. Button1, Button2 and Button3 read a
' remote weather feed: as raw text, node by node with an XML reader, and through clsWeather.
' btnprint imports a semicolon-separated file into the customer tables. For each data line it
' inserts a customer row, reads back the generated id, and inserts one or two contact rows under
' that id. EscapeSql escapes every text value before it is placed in the SQL.
Imports C1.C1Pdf
Imports System.IO
Imports System.Drawing.Printing
Imports JalveRix
Imports System.Net
Imports System.Xml
Imports ADODB

Public Class testpdf


    Private Sub testpdf_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub ChangeButtonStatus()
        btnprint.Enabled = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim uriadress As New Uri("http://weather.yahooapis.com/forecastrss?w=979127&u=c")
        Dim test As String
        test = GetPageAsString(uriadress)
        MessageBox.Show(test)
    End Sub

    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnprint.Click
        Dim path As String = "d:\nieuwe map\bonanza2.csv"
        Dim tmp As String
        Dim cCommon As New JalveRix.clCommon
        tmp = cCommon.GetFileContents(path, "", False)
        ' Lines are split on CR+LF only. A file with bare LF line breaks arrives as one line,
        ' which the loop below then skips.
        Dim lines() As String = Split(tmp, vbNewLine)
        Dim detail() As String
        Dim MySQL1 As New JalveRix.clMySQL

        MsgBox(lines.Length)

        ' Starting at 1 means the first line of the file is never imported. Empty lines are
        ' skipped.
        For nLoop As Integer = 1 To lines.Length - 1
            If lines(nLoop).Length = 0 Then Continue For
            ' Each non-empty line needs at least 13 fields (indices 0 to 12), or the reads below
            ' fail. Index 13 is read only when a second contact is present, and column 0 is never
            ' read.
            detail = Split(lines(nLoop), ";")
            Dim currentdate As Date
            ' A new connection is opened for each line and closed in the Finally, even if an
            ' insert throws.
            Dim conn As ADODB.Connection = MySQL1.open("", "", "", "", True)
            Try

            Dim customerstr As String = "insert into tblcustomerids (fldcustomerid,fldtypecustomer,fldcreatedate,flduserid,fldsociety,fldmailing,fldemailimported,fldlanguage,fldcountry,fldtva,flddeleted,fldrefused,fldreclame,fldphone1,fldphone2,fldfax1,fldfax2,fldmobile1,fldmobile2,fldemail1,fldemail2,fldemail3,fldcarid1,fldcarid2,fldcarid3,fldupdate,fldtitle)values("
            Dim languageid As Integer = 0
            Dim countryid As Integer = 32
            ' The match is exact and case-sensitive, so any other value keeps language 0.
            If detail(7) = "Frans" Then
                languageid = 1
            End If

            ' Only these four exact strings change the country. Any other value, in any other
            ' casing, keeps the default 32.
            Select Case detail(11)
                Case "Frankrijk"
                    countryid = 33
                Case "ITALIE"
                    countryid = 10101
                Case "Duitsland"
                    countryid = 10052
                Case "Nederland"
                    countryid = 31
            End Select
            ' Column 10 is stored in fldcarid1, the first value after the nine empty phone, fax,
            ' mobile and email fields.
            customerstr = customerstr & "0,0,now(),1,0,1,0," & languageid & "," & countryid & ",'',0,0,0,'','','','','','','','','','" & EscapeSql(detail(10)) & "','','',now(),'');"
            conn.Execute(customerstr)
            ' The id is read from the same connection right after the customer insert. It links
            ' the contact rows to that customer.
            Dim customerid As Long = MySQL1.GetInsertID(conn, "")

            ' When column 8 is empty, the birthdate is stored empty, as for the second contact.
            Dim birthdate As String = ""
            If detail(8).Length > 0 Then
                currentdate = CDate(detail(8))
                birthdate = Format(currentdate, "yyyy-MM-dd")
            Else

            End If
            Dim customercontactstr As String = "insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1,fldfirstname2,fldadress,fldzipcode,fldcity,fldstate,fldnation,fldbirthdate,fldbirthplace,fldidcard,fldidgiveby,fldsex,fldprofession,fldidtitle,fldnationalnumber,fldchipid,fldidvalidtill,fldcivilstatus)values" & "(" & customerid & ",0,'" & EscapeSql(detail(1)) & "','" & EscapeSql(detail(2)) & "','','" & EscapeSql(detail(3)) & "','" & EscapeSql(detail(4)) & "','" & EscapeSql(detail(5)) & "',''," & countryid & ",'" & birthdate & "','" & EscapeSql(detail(9)) & "','" & EscapeSql(detail(6)) & "','',0,'',0,'','','','')"
            ' A non-empty column 12 adds a second VALUES tuple with index 1. It takes its name and
            ' first name from columns 12 and 13 and reuses the first contact's address, zip code
            ' and city.
            If detail(12).Length > 0 Then
                customercontactstr = customercontactstr & "," & "(" & customerid & ",1,'" & EscapeSql(detail(12)) & "','" & EscapeSql(detail(13)) & "','','" & EscapeSql(detail(3)) & "','" & EscapeSql(detail(4)) & "','" & EscapeSql(detail(5)) & "',''," & countryid & ",'','','','',0,'',0,'','','','')"
            End If
            conn.Execute(customercontactstr)

            Finally
                MySQL1.Close(conn)
            End Try
        Next

    End Sub

    ''' <summary>
    ''' Backslashes must be doubled before quotes are escaped. Otherwise the backslash added before
    ''' a quote would be doubled too. Example: O'Brien becomes O\'Brien, and a\b becomes a\\b.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        Return value.Replace("\", "\\").Replace("'", "\'")
    End Function

    ''' <summary>
    ''' Downloads the whole response body as one string. The response is closed in the Finally even
    ''' when reading fails.
    ''' </summary>
    Public Shared Function GetPageAsString(ByVal address As Uri) As String
        Dim strReturn As String

        Dim objRequest As HttpWebRequest
        Dim objResponse As HttpWebResponse = Nothing
        Dim objStream As StreamReader

        Try
            'set up the request
            objRequest = CType(WebRequest.Create(address), HttpWebRequest)
            'get the response
            objResponse = CType(objRequest.GetResponse(), HttpWebResponse)
            objStream = New StreamReader(objResponse.GetResponseStream())

            'read the data
            strReturn = objStream.ReadToEnd()
        Finally
            If Not (objResponse Is Nothing) Then
                objResponse.Close()
            End If
        End Try

        Return strReturn
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim reader As XmlTextReader = New XmlTextReader("http://xml.weather.yahoo.com/forecastrss?w=979127&u=c")
        ' With no resolver, external references in the document are not fetched.
        reader.XmlResolver = Nothing

        reader.WhitespaceHandling = WhitespaceHandling.Significant


        Try
        ' Each pass shows the text returned by ReadString, which also moves the reader on, then
        ' logs the node type and name.
        Do While reader.Read()

            MessageBox.Show(reader.ReadString())

            Console.WriteLine("{0}: {1}", reader.NodeType.ToString(), reader.Name)
        Loop
        Finally
            reader.Close()
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim cweather As New clsWeather("979127", "c")
        MsgBox(cweather.getXML())
        MsgBox("dag : " & cweather.day())

        MsgBox("min : " & cweather.Low())
        MsgBox("max : " & cweather.high())
        MsgBox("wind : " & cweather.Wind())
        MsgBox("op : " & cweather.Sunrise())
        MsgBox("onder : " & cweather.Sunset())
        MsgBox("type : " & cweather.[Case]())
        MsgBox("type : " & cweather.Type())

        MsgBox("beeld : " & cweather.GetImage())
        MsgBox("current : " & cweather.Current())
    End Sub
End Class
