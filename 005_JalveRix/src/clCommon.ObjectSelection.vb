' Helpers for the reservation screens, grouped on clCommon. They let the user pick reservation
' objects for a date range, then check those objects against existing reservations in the database
' over ADODB. They also convert prices to and from their TVA-inclusive form, compute an ISO week
' number and read or write text files. The remaining helpers count records, mark a reservation
' deleted, and look up postal data over HTTP with a picker when several matches come back. Most
' helpers report exceptions through mysql.Errorhandler and return a default value instead of
' throwing.
Imports ADODB
Imports System
Imports System.Windows.Forms
Imports JalveRix.clsLibrary

Partial Public Class clCommon

    'General database functions

    Private Function SearchFreeObject(lBegin As Date, lend As Date, lList As List(Of clReservationObjects), Optional ByVal lReservationid As Long = 0, Optional ByVal lTariff As lstItem = Nothing) As List(Of clReservationObjects)
        Dim dtBegin As Date = Nothing
        Dim dtEnd As Date = Nothing
        ' Equal begin and end dates mean the caller gave no range, so the dates come from
        ' Selectdates instead of the arguments.
        Dim lDates As Boolean = lBegin = lend

        If lDates Then
            Selectdates(dtBegin, dtEnd)
        Else
            dtBegin = lBegin
            dtEnd = lend
        End If

        ' The dialog works on its own sObjects list, which is filled from the caller's list, so
        ' the caller's list is not edited while the dialog is open.
        Dim frm As New frmSelectObject
        frm.dtBegin = dtBegin
        frm.dtend = dtEnd
        frm.cReservationid = lReservationid
        For Each obj As clsLibrary.clReservationObjects In lList
            frm.sObjects.Add(obj)
        Next

        frm.txtselected.Text = frm.sObjects.Count
        ' The tariff is optional; when one is given, its description labels the checkbox, which
        ' starts checked.
        If Not IsNothing(lTariff) Then
            frm.chkTariff.Text = lTariff.GetDescription
            frm.Tariff = lTariff.GetID
            frm.chkTariff.Visible = True
            frm.chkTariff.Checked = True
        End If
        frm.ShowDialog()
        ' On OK the dialog's edited list is returned; on any other result the untouched input list
        ' comes back, so cancelling keeps the old selection.
        If frm.DialogResult = DialogResult.OK Then
            Return frm.sObjects
        Else
            Return lList
        End If
    End Function

    Public Sub SelectObjects(lListbox As ListBox, lReservationid As Long, lFrom As Date, lTill As Date, Optional ByVal lTariff As clsLibrary.lstItem = Nothing)
        Try

            ' Because lTill must exceed lFrom here, the equal-dates branch of SearchFreeObject
            ' that asks for dates is never reached from this method.
            If lTill > lFrom Then
                Dim lcommon As New clCommon
                ' The list box's current items are the starting selection, so the dialog opens
                ' with what is already chosen.
                Dim lFree As List(Of clReservationObjects) = SearchFreeObject(lFrom, lTill, ObjectsToList(lListbox), lReservationid, lTariff)
                ' The list box is rebuilt from the result; after a cancel, this re-adds the same
                ' items.
                lListbox.Items.Clear()
                For Each obj As clReservationObjects In lFree
                    lListbox.Items.Add(obj)
                Next
            Else
                MsgBox(IIf(_ML, _TL(2186), "Eindatum (") & lTill & IIf(_ML, _TL(2187), ") moet kleiner zijn dan begindatum (") & lFrom & ")", MsgBoxStyle.Information, "Waarschuwing")
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Public Function CheckObjectsFree(dbconn As Connection, lList As List(Of clReservationObjects), lBegin As Date, lEnd As Date, Optional ByVal lReservation As Long = 0) As Boolean
        Dim lMsql As New clMySQL
        Dim lReturn As Boolean = True
        Try
            ' An empty list counts as not free and shows a message, so callers cannot proceed with
            ' no objects.
            If lList.Count = 0 Then
                lReturn = False
                MessageBox.Show("Geen objecten!", IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Else
                ' Each object gets its own query, and the loop stops at the first conflict.
                For Each obj As clReservationObjects In lList
                    Dim rs As New Recordset
                    ' Two stays overlap when the existing begin is before the requested end and
                    ' the existing end is after the requested begin. A stay ending on the day the
                    ' new one starts does not clash. Dates are compared as yyyy-MM-dd text, so
                    ' time of day is ignored. Rows of lReservation itself and rows marked deleted
                    ' are excluded, so a reservation being edited never blocks itself.
                    rs.Open(" SELECT tblreservation.fldReservationID " & _
                            " FROM tblreservationobjects LEFT JOIN tblreservation " & _
                            " ON tblreservationobjects.fldReservationID = tblreservation.fldReservationID " & _
                            " WHERE tblreservationobjects.fldReservationID <> " & lReservation & " " & _
                            " AND tblreservationobjects.fldObjectID = " & obj.GetID & " " & _
                            " AND tblreservation.fldBegindate < '" & Format(lEnd, "yyyy-MM-dd") & "' " & _
                            " AND tblreservation.fldEnddate > '" & Format(lBegin, "yyyy-MM-dd") & "' " & _
                            " AND tblreservation.fldDeleted = 0 AND tblreservation.fldtype <> " & 8 & " " & _
                            " AND tblreservationobjects.fldReservationID > 0  ;", dbconn)
                    If Not rs.EOF Then
                        lReturn = False
                    End If
                    rs.Close()
                    If Not lReturn Then Exit For
                Next
            End If
        Catch ex As Exception
            lMsql.Errorhandler(ex.Message, ex.ToString)
        End Try
        Return lReturn
    End Function
    ''' <summary>
    ''' Builds "year, resnr" and optionally appends the begin and end dates; an unknown id or an
    ''' error gives an empty string.
    ''' </summary>
    Public Function getReservationDescription(dbconn As Connection, lReservationid As Long, Optional ByVal IncludeDates As Boolean = False) As String
        Dim sReturn As String = ""

        Try

            Dim rs As New Recordset
            rs.Open(" select fldyear,fldresnr,fldbegindate, fldenddate from tblreservation where fldreservationid = " & lReservationid & ";", dbconn)

            If Not rs.EOF Then
                sReturn = rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value
                If IncludeDates Then

                    sReturn += "  (" & rs.Fields("fldbegindate").Value & " tot " & rs.Fields("fldenddate").Value & ")"
                End If
            End If
            rs.Close()


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
        Return sReturn
    End Function

    ''' <summary>
    ''' Returns the items checked in the sections dialog, or an empty list unless the dialog ends
    ''' with OK.
    ''' </summary>
    Public Function GetSections() As List(Of lstItem)
        Dim lList As New List(Of lstItem)
        Dim frm As New frmSelectSections
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each item As lstItem In frm.lstSections.CheckedItems
                lList.Add(item)
            Next
        End If
        frm.Close()
        Return lList
    End Function

    ''' <summary>
    ''' Same pattern as GetSections, using the checked items of the lstTO list.
    ''' </summary>
    Public Function GetTo() As List(Of lstItem)
        Dim lList As New List(Of lstItem)
        Dim frm As New frmSelectTo
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each item As lstItem In frm.lstTO.CheckedItems
                lList.Add(item)
            Next
        End If
        frm.Close()
        Return lList
    End Function

    Public Function CalcExclTVA(lincl As Double, lTVA As Double) As Double
        Dim lReturn As Double
        ' Removes the percentage by dividing by 1 plus rate/100, e.g. 121 at 21 becomes 121 / 1.21
        ' = 100, rounded to 2 decimals.
        lReturn = lincl / (1 + (lTVA / 100))
        lReturn = Math.Round(lReturn, 2)
        Return lReturn
    End Function

    Public Function CalcInclTVA(lexcl As Double, lTVA As Double) As Double
        Dim lReturn As Double
        ' Adds rate percent of the amount, e.g. 100 at 21 becomes 100 + 21 = 121. It rounds to 4
        ' decimals, unlike CalcExclTVA's 2.
        lReturn = lexcl + ((lexcl / 100) * lTVA)
        lReturn = Math.Round(lReturn, 4)
        Return lReturn
    End Function

    Public Function getTVAID(lPercent As Double) As Byte
        Dim lReturn As Byte = 0
        ' Searches TVA slots 1 to 5 for an exact Double match and returns the first slot found, or
        ' 0 when none matches.
        For i As Byte = 1 To 5
            If TVA(i) = lPercent Then
                lReturn = i
                Exit For
            End If
        Next
        Return lReturn
    End Function

    Public Function ViewPrice(lPrice As Double, Optional ByVal TVA_index As Byte = 5) As Double
        Dim lReturn As Double = lPrice
        ' When flag ST1(4) is set, prices are shown without TVA; SavePrice applies the reverse so
        ' the stored value includes TVA again.
        If ST1(4) Then
            lReturn = CalcExclTVA(lReturn, TVA(TVA_index))
        End If
        Return lReturn
    End Function

    Public Function SavePrice(lPrice As Double, Optional ByVal TVA_index As Byte = 5) As Double
        Dim lReturn As Double = lPrice
        ' Mirror of ViewPrice, using the same TVA slot (default 5), so a value shown and saved
        ' unchanged returns to its stored form within rounding.
        If ST1(4) Then
            lReturn = CalcInclTVA(lReturn, TVA(TVA_index))
        End If
        Return lReturn
    End Function

    Private Function Weeknumber_Entire4DayWeekRule(ByVal inDate As DateTime) As Integer
        Dim nWeeks As Integer
        Dim FirstMonThurs As Integer
        Dim LastMonThurs As Integer
        Dim ThisMonThurs As Integer
        Dim nDays As Integer
        Dim YearDiff As Integer


        Dim week53 As Boolean = False

        '//The ISO 8601 week date system
        '//Weeks are numbered 01 to 53, with weeks starting on
        '//Monday. Week 01 in a year is defined as the Entire 4-day week
        '//Start by getting the ordinal day of the year

        nDays = inDate.DayOfYear


        '//Get the weekday for Jan 1 of the year in question.
        '//DayOfWeek gives 0=Sunday, 1=Monday, ... 6=Saturday
        '//We want results between 1 and 7 with Mon = 1 to Sun = 7
        Dim janOne As DateTime = New DateTime(inDate.Year, 1, 1)
        Dim dtFirstDay As DateTime = janOne
        FirstMonThurs = dtFirstDay.DayOfWeek
        '//Moving on to the last day of the year, December 31:
        Dim DecThirtyFirst As DateTime = New DateTime(inDate.Year, 12, 31)
        Dim dtLastDay As DateTime = DecThirtyFirst
        LastMonThurs = dtLastDay.DayOfWeek

        '//Make Sunday = 7 and adjust the others to match
        If FirstMonThurs = 0 Then FirstMonThurs = 7
        If LastMonThurs = 0 Then LastMonThurs = 7

        ' After Sunday is mapped to 7, 8 minus the weekday gives the number of days from Jan 1
        ' through the first Sunday; a Thursday Jan 1 (4) gives 4 days.
        FirstMonThurs = 8 - FirstMonThurs

        ' The same count for Dec 31: a Thursday Dec 31 gives 4, which marks a 53-week year below.
        LastMonThurs = 8 - LastMonThurs

        '//A year that starts or ends on a Thursday has a 53rd week

        If ((FirstMonThurs = 4) Or (LastMonThurs = 4)) Then week53 = True

        ' This counts the weeks begun after the first partial week. If Jan 1 is a Thursday, Monday
        ' Jan 5 has nDays 5, so ceiling((5-4)/7) = 1, plus 1 below gives week 2. Jan 1 gives
        ' ceiling(-3/7) = 0, plus 1 gives week 1.
        YearDiff = Math.Ceiling((nDays - FirstMonThurs) / 7)

        nWeeks = YearDiff
        ' A first partial week of 4 or more days is week 1 itself, so every later week moves up by
        ' one.
        If FirstMonThurs >= 4 Then
            nWeeks = nWeeks + 1
        End If
        ' A result past 52 in a year without a 53rd week belongs to week 1 of the next year.
        If nWeeks > 52 And Not week53 Then nWeeks = 1
        ' When Jan 1 falls on a Friday, early days come out as 0. Such a day takes the week of Dec
        ' 31 of the previous year, which always yields a positive week, so the recursion ends.
        If nWeeks = 0 Then
            nWeeks = Weeknumber_Entire4DayWeekRule(New Date(inDate.Year - 1, 12, 31))
        End If

        Return nWeeks

    End Function

    Public Function SaveTextToFile(strData As String, FullPath As String, Optional ByVal ErrInfo As String = "", Optional ByVal SaveAsASCII As Boolean = False) As Boolean
        Dim bAns As Boolean = False
        ' The default path writes through StreamWriter, which overwrites the file as UTF-8 text.
        If Not SaveAsASCII Then
            Try
                Dim objReader As System.IO.StreamWriter
                objReader = New System.IO.StreamWriter(FullPath)
                objReader.Write(strData)
                objReader.Close()
                objReader.Dispose()
                bAns = True
            Catch Ex As Exception
                ErrInfo = Ex.Message
                mysql.Errorhandler(Ex.Message, Ex.ToString)
            End Try
        Else
            ' FileMode.Create truncates any existing file. ASCII encoding turns each character
            ' outside ASCII into '?'.
            Dim fs As New IO.FileStream(FullPath, IO.FileMode.Create, IO.FileAccess.ReadWrite)
            Dim s() As Byte = System.Text.Encoding.ASCII.GetBytes(strData)
            fs.Write(s, 0, s.Length)
            fs.Close()
            bAns = True
        End If
        Return bAns
    End Function

    Public Function GetFileContents(ByVal FullPath As String, Optional ByRef ErrInfo As String = "", Optional ByVal lUTF7 As Boolean = False) As String
        Dim strContents As String
        Dim objReader As System.IO.StreamReader
        strContents = ""
        Try

            ' Without the UTF7 option, StreamReader honours a byte-order mark and otherwise reads
            ' UTF-8; on failure ErrInfo gets the message and an empty string is returned.
            If lUTF7 Then
                objReader = New System.IO.StreamReader(FullPath, System.Text.Encoding.UTF7)
            Else
                objReader = New System.IO.StreamReader(FullPath)
            End If
            strContents = objReader.ReadToEnd()
            objReader.Close()
            objReader.Dispose()

        Catch Ex As Exception
            ErrInfo = Ex.Message
            mysql.Errorhandler(Ex.Message, Ex.ToString)
        End Try
        Return strContents
    End Function

    Public Function CountInvoices(dbconn As Connection, lcustomer As Long) As Long
        Dim lReturn As Long = 0

        Dim rs As New Recordset
        ' COUNT returns a row even for a customer with no invoices, so the result is 0 in that
        ' case; query errors are not caught here.
        rs.Open("select count(fldinvoiceid)as qty from tblinvoice where fldcustomerid = " & lcustomer & ";", dbconn)
        If Not rs.EOF Then
            If Not IsDBNull(rs.Fields("qty").Value) Then
                lReturn = rs.Fields("qty").Value
            End If
        End If
        rs.Close()

        Return lReturn
    End Function

    Public Function countReservations(dbconn As Connection, lcustomer As Long) As Long
        Dim lReturn As Long = 0

        Dim rs As New Recordset
        ' Same counting pattern as CountInvoices, over reservations of the customer.
        rs.Open(" select count(fldreservationid) as qty from tblreservation where fldcustomer = " & lcustomer & ";", dbconn)
        If Not rs.EOF Then
            If Not IsDBNull(rs.Fields("qty").Value) Then
                lReturn = rs.Fields("qty").Value
            End If
        End If
        rs.Close()
        Return lReturn
    End Function


    Public Function DeleteReservation(lReservationid As Long) As Boolean
        Dim lReturn As Boolean = False
        Try
            Dim dbconn = mysql.open()
            ' The reservation is only flagged, not removed. Setting flddeleted makes
            ' CheckObjectsFree ignore it, so its objects become free again. The change flag and
            ' date are updated as well.
            dbconn.Execute("update tblreservation set tblreservation.flddeleted = 1,fldinternetchanged = 1,fldchangedate = now() where fldreservationid = " & lReservationid & ";")
            ' The three updates run as separate statements; an exception after the first leaves
            ' the earlier updates in place and returns False.
            dbconn.Execute("update tblreservationplanning set flddeleted = 1 where fldreservationid = " & lReservationid & ";")
            dbconn.Execute("update tblguarantees set fldvalidated = 1 where fldreservationid = " & lReservationid & ";")
            mysql.Close(dbconn)
            lReturn = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
        Return lReturn
    End Function


    Public Function DoWebRequest(ByVal URL As String) As String
        ' "ERROR" is both the result when flag ST1(204) is set and the result of any failed
        ' request, so callers cannot tell these apart.
        Dim Page As String = "ERROR"

        If ST1(204) Then
            Return Page
        End If

        Try
            Dim Request As System.Net.WebRequest

            Dim Response As System.Net.WebResponse

            Dim Stream As System.IO.Stream

            Request = System.Net.WebRequest.Create(URL)

            Response = Request.GetResponse

            Stream = Response.GetResponseStream

            Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")
            ' The body is always decoded as UTF-8, whatever the response headers say.
            Dim Reader As New System.IO.StreamReader(Stream, encode)

            Page = Reader.ReadToEnd
            Reader.Close()
            ' Closing the response frees its connection; Mono keeps two to a host and waits for a free one.
            Response.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try

        Return Page
    End Function

    Public Function GetPostalInfo(lCountry As String, lzip As String, ByRef City As String, ByRef Street As String, ByRef state As String) As Boolean
        Dim lReturn As Boolean = False
        ' step_ records how far the lookup got and is passed with data to the error handler.
        Dim step_ As Integer = 0
        Dim data As String = ""
        Try
            Dim lZip1, country, strUrl, info, lZip2 As String

            lZip1 = lzip
            lZip2 = ""
            ' For NL the postcode is split into its first 4 and last 2 characters, e.g. "1234AB"
            ' gives zip "1234" and zipcom "AB".
            If UCase(lCountry) = "NL" Then
                lZip1 = Left(lzip, 4)
                lZip2 = Right(lzip, 2)
            End If

            strUrl = My.Settings.postalcodeurl & "?country=" & lCountry & "&zip=" & lZip1 & "&zipcom=" & lZip2
            step_ = 1
            data = strUrl
            info = ""
            country = DoWebRequest(strUrl)
            data = CharTranslation(country)
            step_ = 2
            ' "NO RESULT<br>" is the service's no-match reply; in that case the ByRef outputs stay
            ' unchanged and False is returned.
            If Trim(data) <> "NO RESULT<br>" Then
                If country.Length > 0 Then
                    step_ = 3
                    Dim info1() As String = Split(data, "<br>")
                    ' Each record ends in "<br>", so one record splits into two parts, the record
                    ' and an empty tail. Fields 2, 3 and 4 of its '/'-separated text are city,
                    ' street and state.
                    If info1.Length - 1 = 1 Then
                        step_ = 10
                        Dim info2() As String = Split(info1(0), "/")
                        City = info2(2)
                        Street = info2(3)
                        state = info2(4)
                        lReturn = True
                    Else
                        step_ = 20
                        Dim frm As New frmSelectZip
                        For Each postinfo As String In info1
                            ' Parts of exactly two characters are skipped; every other part is
                            ' parsed into a PostalInfo for the picker.
                            If postinfo.Length <> 2 Then
                                Dim info2() As String = Split(postinfo, "/")
                                ' data now holds the field count of the part being parsed, so an
                                ' index error logs how many fields that record had.
                                data = "ubound data = " & info2.Length

                                frm.lstPostal.Items.Add(New clsLibrary.PostalInfo(info2(2), info2(3), info2(4)))
                            End If

                        Next
                        step_ += 1
                        If frm.lstPostal.Items.Count > 0 Then
                            ' The first match is preselected, and the outputs are only filled when
                            ' the user confirms a selection with OK.
                            frm.lstPostal.SelectedIndex = 0
                            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                Dim lobj As clsLibrary.PostalInfo = frm.lstPostal.SelectedItem
                                If Not IsNothing(lobj) Then
                                    City = lobj.GetCity
                                    Street = lobj.getStreet
                                    state = lobj.getState
                                    lReturn = True
                                End If
                            End If
                        End If
                        frm.Close()
                    End If

                End If
            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, data & vbLf & "country = " & lCountry & ",zip = " & lzip, step_)
        End Try
        Return lReturn
    End Function

    Public Sub CountPersons(lCustomerid As Long, ByRef lAdults As Integer, ByRef lchild1 As Integer, ByRef lchild2 As Integer)

        Try
            Dim sSel, Sql, lAduls, lchilds1 As String
            ' Age in years is datediff/365 as a decimal, so with a limit of 12 a contact aged 12
            ' years and a few days already exceeds 12 and counts as an adult. Contacts without a
            ' birthdate fall in no group.
            lAduls = "select (select count(fldcustomerid) from tblcustomercontacts where fldcustomerid = " & lCustomerid & " and datediff(now(),fldbirthdate)/365 > " & ST2(191) & ") as adults,"
            ' child1 covers ages from ST2(192) up to ST2(191), both inclusive, so the three groups
            ' do not overlap.
            lchilds1 = "(select count(fldcustomerid) from tblcustomercontacts where fldcustomerid = " & lCustomerid & " and datediff(now(),fldbirthdate)/365 <= " & ST2(191) & " AND datediff(now(),fldbirthdate)/365 >= " & ST2(192) & ")as child1,"
            sSel = lAduls & lchilds1
            Sql = "(select count(fldcustomerid) from tblcustomercontacts where fldcustomerid = " & lCustomerid & " and datediff(now(),fldbirthdate)/365 < " & ST2(192) & ")as child2;"

            Dim dbconnection = mysql.open
            Dim rs As New Recordset
            ' The three subqueries form one SELECT returning one row; with no row or an error, the
            ' ByRef counts keep their incoming values.
            rs.Open(sSel & Sql, dbconnection)
            If Not rs.EOF Then
                lAdults = rs.Fields("adults").Value
                lchild1 = rs.Fields("child1").Value
                lchild2 = rs.Fields("child2").Value
            End If
            rs.Close()
            mysql.Close(dbconnection)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

End Class
