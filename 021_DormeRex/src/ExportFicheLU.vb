' Builds one XML transmission file of guest registration cards from the reservations waiting in
' state 1, then marks each exported reservation as state 2. ExportXML opens the connection, raises
' the stored transmission counter, and wraps the cards in the envelope. AddReservation builds one
' card per reservation, using the same open connection. NzStr and XmlAttr clean field values
' before they are placed in attributes. The finished string is written as UTF-8 and then either
' offered for download or shown in a message.
Imports JalveRix
Imports ADODB
Imports System.IO
Imports System.Text


Public Class ExportFicheLU
    ''' <summary>
    ''' Supplies the connection, its closing, and the shared error reporting used by both export
    ''' methods.
    ''' </summary>
    Private mysql As New clMySQL
    ''' <summary>
    ''' Supplies the country code lookup, the person counts and the download directory used during
    ''' the export.
    ''' </summary>
    Private cm As New clCommon

    ''' <summary>
    ''' Reads the count first and writes a file only when at least one reservation is in state 1.
    ''' Each card is appended to the envelope as it is built.
    ''' </summary>
    Public Sub ExportXML()
        Dim structstr As String = ""
        Dim dbconn As Connection = Nothing
        Try
            dbconn = mysql.open("", "", "", "", True)
            Dim checkincnt As Long = 0
            Dim rs As New Recordset
            ' State 1 means a reservation still waits to be reported. State 2, set below, means it
            ' was included in a file.
            rs.Open("select count(fldreservationid) from tblreservation where fldlufichestate = 1;", dbconn)


            If rs.EOF <> True Then
                checkincnt = rs.Fields(0).Value
            End If
            rs.Close()

            If checkincnt > 0 Then
                Dim transmissionid As Long = 1
                Dim tr As Recordset = New Recordset
                ' The counter row is read, raised by one and written back. A stored 41 gives
                ' TransmissionId 42. When no row exists the id is 1, and the UPDATE then matches
                ' no row, so the next run also starts from 1.
                tr.Open("select fldvalue from tblsettings2 where fldterminal = 0 and fldid = " & S2.enLUTranmissionID & ";", dbconn)
                If tr.EOF <> True Then
                    transmissionid = tr.Fields("fldvalue").Value
                    transmissionid += 1
                Else
                    transmissionid = 1
                End If
                tr.Close()
                dbconn.Execute("update tblsettings2 set fldvalue = " & transmissionid & " where fldterminal = 0 and fldid = " & S2.enLUTranmissionID & ";")


                ' Pads on the left and keeps the last seven characters, so "42" becomes "0000042".
                ' A value longer than seven keeps only its final seven characters.
                Dim establishmentcode As String = "0000000" & ST2(S2.enLUEstablishment)
                establishmentcode = establishmentcode.Substring(establishmentcode.Length - 7)
                ' Write XML Declaration
                Dim xmlstr As String = "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes"" ?>"

                'Write XML start tag
                xmlstr = xmlstr & "<Transmission xmlns=""http://xml.public.lu/schema"" TransmissionDate=""" & Format(DateTime.UtcNow, "yyyy-MM-dd'T'HH:mm:ss") & "Z"" TransmissionId=""" & transmissionid & """ xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"">"
                xmlstr &= "<EstablishmentCode EstablishmentId=""" & establishmentcode & """/>"
                xmlstr &= "<RegistrationCards>"

                ' Cards are ordered by begin date, with the reservation id as tie-breaker. The
                ' same condition as the count is used, so only state 1 rows are read.
                structstr = "select fldreservationid from tblreservation where fldlufichestate = 1 order by fldbegindate,fldreservationid;"
                Dim rs2 As New Recordset
                rs2.Open(structstr, dbconn)
                While rs2.EOF <> True
                    ' AddReservation handles its own errors and returns an empty string when a card
                    ' cannot be built, so such a reservation is left unmarked.
                    Dim card As String = AddReservation(rs2.Fields("fldreservationid").Value, dbconn)
                    If card.Length > 0 Then
                        xmlstr &= card
                        ' mark record
                        structstr = "update tblreservation set fldlufichestate = 2 where fldreservationid = " & rs2.Fields("fldreservationid").Value & ";"
                        dbconn.Execute(structstr)
                    End If
                    rs2.MoveNext()
                End While

                xmlstr &= "</RegistrationCards>"

                xmlstr &= "</Transmission>"
                mysql.Close(dbconn)

                ' Guest names and addresses are escaped when joined; other field values are not. A raw
                ' ampersand would make the file invalid, so every one becomes a space, while the
                ' escapes for quotes and angle brackets are kept.
                xmlstr = System.Text.RegularExpressions.Regex.Replace(xmlstr, "&(?!(quot|lt|gt);)", " ")
                ' The name comes from the local time to the second. Two exports within the same
                ' second therefore target the same file name.
                Dim targetfile As String = Format(Now, "yyyyMMddhhmmss") & ".xml"
                Dim exportfile As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, targetfile)
                ' In virtual mode the file goes to the download directory and is passed to the
                ' client. Otherwise it stays in My Documents and its path is shown.
                If VIRTUAL = True Then
                    exportfile = IO.Path.Combine(cm.GetDownloadDir(), Format(Now, "yyyyMMddhhmmss") & ".xml")
                End If
                Dim fs As FileStream = New FileStream(exportfile, FileMode.OpenOrCreate, FileAccess.ReadWrite)
                ' GetBytes writes no byte order mark. The bytes match the UTF-8 declared in the
                ' header.
                Dim bits As Byte() = Encoding.UTF8.GetBytes(xmlstr)
                fs.Write(bits, 0, bits.Length)
                fs.Close()
                If VIRTUAL = True Then
                    Mainform.mVirtualUI.DownloadFile(exportfile, targetfile)
                Else
                    MessageBox.Show("Export bestand gemaakt!" & vbLf & exportfile, "Melding", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("Er zijn geen resevering om door te geven!" & vbLf & "Er werd geen export bestand gemaakt!", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' Any failure is passed to the shared handler. The Finally block still closes the
            ' connection.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
        End Try
    End Sub

    ''' <summary>
    ''' Returns one RegistrationCard element, or an empty string when the reservation row is not
    ''' found or any step throws. ExportXML relies on that empty string to leave the reservation in
    ''' state 1.
    ''' </summary>
    Private Function AddReservation(lreservationid As Long, dbconn As Connection) As String
        Dim xmlstr As String = ""
        Try
            Dim rs As New Recordset
            Dim structstr As String = "select tblreservation.fldbegindate,tblreservation.fldenddate,tblreservation.fldjourneypurpose,tblreservation.fldjourneytype, "
            structstr &= "tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1,tblcustomercontacts.fldidcard,date_format(tblcustomercontacts.fldbirthdate,'%d/%m/%Y')as fldbirthdate,tblcustomercontacts.fldbirthplace,"
            structstr &= "(select fldcountry from tblcustomerids where tblcustomerids.fldcustomerid = tblreservation.fldcustomer) as country, tblcustomercontacts.fldnation,"
            structstr &= "tblcustomercontacts.fldadress,tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity,tblreservation.fldcustomer "
            ' The left join limited to contact index 0 still returns the reservation when no main
            ' contact exists. The contact columns are then DBNull and fall back to the
            ' placeholders below.
            structstr &= " from tblreservation left join tblcustomercontacts on tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 "
            structstr &= " where fldreservationid = " & lreservationid & ";"
            rs.Open(structstr, dbconn)
            If rs.EOF <> True Then
                ' Write Registration start tag
                xmlstr &= "<RegistrationCard RegistrationDate=""" & Format(Now, "yyyy-MM-dd") & "T00:00:00Z"" Location=""Luxembourg""  CheckInId=""" & lreservationid & """>"
                ' CDate throws on a DBNull date. The catch then turns the whole card into an empty
                ' string.
                Dim dbegin As Date = CDate(rs.Fields("fldbegindate").Value)
                Dim dend As Date = CDate(rs.Fields("fldenddate").Value)
                ' The query has already formatted the date as dd/mm/yyyy, so the value is inserted
                ' as text. The question-mark pattern stands in when the date is null.
                Dim birthdate As String = "??/??/????"
                If IsDBNull(rs.Fields("fldbirthdate").Value) <> True Then
                    birthdate = rs.Fields("fldbirthdate").Value
                End If
                Dim birthplace As String = NzStr(rs.Fields("fldbirthplace").Value)
                ' Empty main traveller fields become five dashes, and the zip code below becomes
                ' four, so no attribute is left empty.
                If birthplace.Length = 0 Then
                    birthplace = "-----"
                End If
                Dim woonplaats As String = NzStr(rs.Fields("fldcity").Value)
                If woonplaats.Length = 0 Then
                    woonplaats = "-----"
                End If
                Dim passportnr As String = NzStr(rs.Fields("fldidcard").Value)
                If passportnr.Length = 0 Then
                    passportnr = "-----"
                End If
                Dim hoofdgastname As String = NzStr(rs.Fields("fldfirstname1").Value)
                If hoofdgastname.Length = 0 Then
                    hoofdgastname = "-----"
                End If
                Dim adress As String = NzStr(rs.Fields("fldadress").Value)
                If adress.Length = 0 Then
                    adress = "-----"
                End If
                Dim zipcode As String = NzStr(rs.Fields("fldzipcode").Value)
                If zipcode.Length = 0 Then
                    zipcode = "----"
                End If

                ' Write Journey tag
                xmlstr &= "<Journey Purpose=""" & rs.Fields("fldjourneypurpose").Value & """ CampJourneyType=""" & rs.Fields("fldjourneytype").Value & """ EndDate=""" & Format(dend, "yyyy-MM-dd") & """ BeginDate=""" & Format(dbegin, "yyyy-MM-dd") & """ /> "

                ' Write MainTraveller tag
                xmlstr &= "<MainTraveler PassportNumber=""" & XmlAttr(passportnr) & """ Nationality=""" & cm.getCountryIso3(dbconn, If(IsDBNull(rs.Fields("fldnation").Value), 0, rs.Fields("fldnation").Value)) & """ BirthPlace=""" & XmlAttr(birthplace) & """ BirthDay=""" & birthdate & """ FirstName=""" & XmlAttr(hoofdgastname) & """ LastName=""" & XmlAttr(NzStr(rs.Fields("fldname").Value)) & """>"

                ' Write Address tag
                xmlstr &= "<Address Country=""" & cm.getCountryIso3(dbconn, rs.Fields("country").Value) & """ Town=""" & XmlAttr(woonplaats) & """ ZipCode=""" & XmlAttr(zipcode) & """ StreetNumber=""  "" StreetAddress=""" & XmlAttr(adress) & """ /> "

                Dim rs2 As New Recordset
                ' Only the contact at index 1 is written as an AccompanyingPerson, inside
                ' MainTraveler. Contacts at other indexes do not appear on the card.
                structstr = "select date_format(fldbirthdate,'%d/%m/%Y') as fldbirthdate,fldbirthplace,fldname,fldfirstname1 from tblcustomercontacts where fldcustomerid = " & rs.Fields("fldcustomer").Value & " and fldindex = 1;"
                rs2.Open(structstr, dbconn)

                If rs2.EOF <> True Then
                    Dim dbirth As String = "??/??/????"
                    If IsDBNull(rs2.Fields("fldbirthdate").Value) <> True Then
                        dbirth = rs2.Fields("fldbirthdate").Value
                    End If
                    Dim companionbirthplace As String = NzStr(rs2.Fields("fldbirthplace").Value)
                    If companionbirthplace.Length = 0 Then
                        ' Empty companion fields become a single space rather than dashes.
                        companionbirthplace = " "
                    End If
                    Dim companionname As String = NzStr(rs2.Fields("fldfirstname1").Value)
                    If companionname.Length = 0 Then
                        companionname = " "
                    End If
                    Dim companionlastname As String = NzStr(rs2.Fields("fldname").Value)
                    If companionlastname.Length = 0 Then
                        companionlastname = " "
                    End If
                    ' write AccompanyingPerson tag
                    xmlstr &= "<AccompanyingPerson BirthPlace=""" & XmlAttr(companionbirthplace) & """ BirthDay=""" & dbirth & """ FirstName=""" & XmlAttr(companionname) & """ LastName=""" & XmlAttr(companionlastname) & """ /> "
                Else
                    ' no companion... don't write any tag
                End If
                rs2.Close()

                xmlstr &= "</MainTraveler>"

                Dim cntcompanion As Integer = 0
                Dim cntadult As Integer = 0
                Dim cntchildren As Integer = 0
                ' After CountPersons for the customer, the adult and child counts are added
                ' together. That sum is the value written to NumberOfChildren.
                cm.CountPersons(rs.Fields("fldcustomer").Value, cntcompanion, cntadult, cntchildren)
                Dim ncr As Integer = cntadult + cntchildren
                xmlstr &= "<NumberOfChildren>" & ncr & "</NumberOfChildren>"

                ' write registration end tag
                xmlstr &= "</RegistrationCard>"

            End If
            rs.Close()
        Catch ex As Exception
            ' Discards any partly built card so that ExportXML appends nothing for this
            ' reservation.
            xmlstr = ""
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try


        Return xmlstr

    End Function

    ''' <summary>
    ''' Treats both Nothing and DBNull as an empty string, so the length checks above work on every
    ''' column.
    ''' </summary>
    Private Function NzStr(value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(value)
    End Function

    ''' <summary>
    ''' Ampersands are replaced first so the escapes added afterwards stay whole. The input A&amp;B
    ''' "x" becomes A B &amp;quot;x&amp;quot;, which the later regex in ExportXML leaves unchanged.
    ''' </summary>
    Private Function XmlAttr(value As String) As String
        Return value.Replace("&", " ").Replace("""", "&quot;").Replace("<", "&lt;").Replace(">", "&gt;")
    End Function

End Class
