' Exports one month of reservations as an XML file and posts it with clWeb. CreateXML writes a
' header with the company and date range, then reads undeleted, not-yet-exported reservations that
' start in that month. For each one it writes a boeking element, looking up the first object and,
' in version 2, the contact birth years. Only after a successful post are the same reservations
' flagged fldcbexported, so a failed post leaves them eligible for the next run. Any exception
' goes to Errorhandler, and the writer and connection are closed.
Option Explicit On

Imports System.Xml
Imports JalveRix


Public Class campingbarometer
    Private mysql As New clMySQL()

    Public Sub New()
    End Sub

    ''' <summary>
    ''' lVersion 1 writes three age-category counts per booking, while lVersion 2 writes one persoon
    ''' element per person instead; other values write neither. An empty lPath means a timestamped
    ''' file in MyDocuments.
    ''' </summary>
    Public Sub CreateXML(lYear As Integer, lMonth As Integer, Optional lPath As String = "", Optional ByVal lVersion As Byte = 1)
        Dim lBegin As Date
        Dim lEnd As Date
        Dim xtw As XmlTextWriter = Nothing
        Dim lConnection As ADODB.Connection = Nothing
        Try

            Dim lFile As String = lPath

            If (lFile.Length = 0) Then
                lFile = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, Format(Now(), "yyyyMMddhhmmss") & ".xml")
            End If

            lBegin = DateSerial(lYear, lMonth, 1)
            ' Gives the last day of the month: for month 2 of a leap year, 1 March minus one day
            ' is day 29. Both ends are inclusive in the query and in the later update.
            lEnd = CDate(lBegin.AddMonths(1)).AddDays(-1)

            xtw = New XmlTextWriter(lFile, Nothing)
            xtw.WriteStartDocument()
            xtw.WriteStartElement("boekingen")
            xtw.WriteElementString("bedrijf", clGlobal.ST3(120))
            xtw.WriteElementString("vanaf", Format(lBegin, "yyyyMMdd"))
            xtw.WriteElementString("totm", Format(lEnd, "yyyyMMdd"))

            lConnection = mysql.open("", "", "", "", True)
            Dim lsql As String
            Dim lResultset As ADODB.Recordset

            lsql = " SELECT fldreservationid,fldbegindate,fldenddate,fldcustomer,"
            lsql += "(select count(fldindex) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer) as persons,"
            ' Age bands are measured against today, not the stay. A birthdate after today minus 12
            ' years counts as child1, one from 12 up to 18 years back as child2, 18 or more as
            ' adults, and a null birthdate as unknown.
            lsql += "(select count(fldindex) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer and fldbirthdate > '" + Format(Now.Date.AddYears(-12), "yyyy-MM-dd") + "') as child1,"
            lsql += "(select count(fldindex) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer and fldbirthdate > '" + Format(Now.Date.AddYears(-18), "yyyy-MM-dd") + "' and fldbirthdate <= '" + Format(Now.Date.AddYears(-12), "yyyy-MM-dd") + "') as child2,"
            lsql += "(select count(fldindex) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer and fldbirthdate <= '" + Format(Now.Date.AddYears(-18), "yyyy-MM-dd") + "') as adults,"
            lsql += "(select count(fldindex) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer and fldbirthdate is null) as unknown,"
            lsql += "(select fldiso from tblcountry left join tblcustomerids on tblcountry.fldcountry = tblcustomerids.fldcountry where tblcustomerids.fldcustomerid = tblreservation.fldcustomer) as country,"
            lsql += "(select fldzipcode from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer and tblcustomercontacts.fldindex = 0) as zipcode "
            ' The same range and flag filter reappear in the update at the end, which ties the
            ' posted file to the rows that get flagged.
            lsql += "from tblreservation where flddeleted = 0 and fldcbexported = 0 and fldbegindate >= '" + Format(lBegin, "yyyy-MM-dd") + "' and fldbegindate <= '" + Format(lEnd, "yyyy-MM-dd") + "' ORDER BY fldreservationid;"

            lResultset = New ADODB.Recordset()
            lResultset.Open(lsql, lConnection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            While (Not lResultset.EOF)
                xtw.WriteStartElement("boeking")

                ' A customer with no country row gives DBNull here, which is treated as the
                ' placeholder "??".
                Dim lIso As String = If(IsDBNull(lResultset.Fields("country").Value), "??", CStr(lResultset.Fields("country").Value))
                ' Both a missing country and a stored "??" end up as "XX".
                If (lIso = "??") Then lIso = "XX"

                xtw.WriteElementString("land", lIso)
                xtw.WriteElementString("boeknr", CStr(lResultset.Fields("fldreservationid").Value))

                ' These defaults are kept when the reservation has no object row; a stored
                ' fldcbcode of 0 is also turned into 1 further down.
                Dim lObjectName As String = "1"
                Dim lObjectCode As Integer = "1"

                Dim lRes As New ADODB.Recordset()
                lRes.Open("Select tblobjects.fldobjectid,tblobjects.fldobjectname,tblobjects.fldcbcode from tblreservationobjects LEFT JOIN tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid where tblreservationobjects.fldreservationid = " & lResultset.Fields("fldreservationid").Value & " LIMIT 1;", lConnection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If (Not lRes.EOF) Then
                    lObjectName = CStr(lRes.Fields("fldobjectname").Value)
                    lObjectCode = CInt(lRes.Fields("fldcbcode").Value)
                End If
                lRes.Close()
                If (lObjectCode = 0) Then lObjectCode = "1"

                xtw.WriteElementString("locatie", lObjectName)
                xtw.WriteElementString("aankomst", Format(lResultset.Fields("fldbegindate").Value, "yyyyMMdd"))

                ' Nights are the whole days between the begin and end dates, so a stay from day 3
                ' to day 13 gives 10 nights, type 1 below and 1 week.
                Dim lnights As Integer = CInt(DateDiff(DateInterval.Day, CDate(lResultset.Fields("fldbegindate").Value), CDate(lResultset.Fields("fldenddate").Value)))
                xtw.WriteElementString("nachten", Trim(Str(lnights)))

                Dim lPersons As Integer
                ' Total persons is the sum of the four age bands, so contacts with and without
                ' birthdates all count.
                lPersons = lResultset.Fields("child1").Value + lResultset.Fields("child2").Value + lResultset.Fields("adults").Value + lResultset.Fields("unknown").Value

                xtw.WriteElementString("pers", CStr(lPersons))

                If (lVersion = 1) Then
                    lPersons = lResultset.Fields("child1").Value
                    xtw.WriteElementString("leeftijdcat1", CStr(lPersons))

                    lPersons = lResultset.Fields("child2").Value
                    xtw.WriteElementString("leeftijdcat2", CStr(lPersons))

                    ' Unknown ages are counted in category 3 together with adults.
                    lPersons = lResultset.Fields("adults").Value + lResultset.Fields("unknown").Value
                    xtw.WriteElementString("leeftijdcat3", CStr(lPersons))
                End If

                ' zipcode comes from the contact with fldindex 0; a missing one writes an empty
                ' element.
                xtw.WriteElementString("postkd", If(IsDBNull(lResultset.Fields("zipcode").Value), "", CStr(lResultset.Fields("zipcode").Value)))
                xtw.WriteElementString("acc", Trim(Str(lObjectCode)))

                ' Stays of up to 30 nights are type 1 and longer ones type 2; 31 nights gives type
                ' 2 and 4 weeks.
                If (lnights <= 30) Then
                    xtw.WriteElementString("soort", "1")
                Else
                    xtw.WriteElementString("soort", "2")
                End If

                Dim lweeks As Integer
                lweeks = lnights \ 7
                xtw.WriteElementString("weken", Trim(Str(lweeks)))

                If (lVersion = 2) Then
                    Dim lRes2 As New ADODB.Recordset()
                    Dim lCount As Integer = 1

                    ' Birthdates come sorted ascending, so the oldest persons are written first.
                    lRes2.Open(" select fldbirthdate from tblcustomercontacts where fldcustomerid = " & lResultset.Fields("fldcustomer").Value & " AND fldbirthdate is not null order by fldbirthdate;", lConnection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                    Dim lCounter As Integer = lRes2.RecordCount
                    While (Not lRes2.EOF)

                        If (Not IsDBNull(lRes2.Fields("fldbirthdate").Value)) Then
                            xtw.WriteElementString("persoon", CStr(CDate(lRes2.Fields("fldbirthdate").Value).Year))
                            lCount += 1
                        Else
                            xtw.WriteElementString("persoon", CStr(Now.AddYears(-21).Year))
                            lCount += 1
                        End If

                        lRes2.MoveNext()
                    End While

                    lRes2.Close()

                    ' After the birthdate rows, a persoon with the year 21 years before today is
                    ' added for each count from lCounter + 1 to lPersons.
                    For i As Integer = lCounter + 1 To lPersons
                        xtw.WriteElementString("persoon", CStr(CDate(Now.Date.AddYears(-21)).Year))
                        lCount += 1
                    Next

                End If

                xtw.WriteEndElement()

                lResultset.MoveNext()
            End While
            lResultset.Close()

            xtw.WriteEndElement()
            xtw.Flush()
            xtw.Close()

            Dim lWeb As New clWeb()
            Dim lPosted As Boolean

            ' When the post returns False, no reservation is flagged, so the next call for that
            ' month selects them again.
            lPosted = lWeb.PostCampingBarometer(lFile)
            If (lPosted = True) Then
                lsql = "update tblreservation set fldcbexported = 1 where flddeleted = 0 and fldcbexported = 0 and fldbegindate >= '" + Format(lBegin, "yyyy-MM-dd") + "' and fldbegindate <= '" + Format(lEnd, "yyyy-MM-dd") + "';"
                lConnection.Execute(lsql)
            End If

            mysql.Close(lConnection)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0L, False, False)
            ' The writer is already closed if the failure happened after it was flushed and
            ' closed, hence the state check before closing.
            If (xtw IsNot Nothing AndAlso xtw.WriteState <> WriteState.Closed) Then xtw.Close()
            If (lConnection IsNot Nothing) Then mysql.Close(lConnection)
        End Try
    End Sub

End Class
