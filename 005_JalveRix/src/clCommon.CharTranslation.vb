' Collects shared clCommon helpers: database lookups and updates built as SQL text over ADODB
' connections, progress-bar and status-label updates on Mainform, clean-up of percent-encoded and
' mis-read accented characters, a product picture lookup and an image resize. Each database helper
' either takes an open connection from the caller or opens and closes its own through mysql.open
' and mysql.Close. Several report failures to mysql.Errorhandler and return their default (0, 1 or
' an empty string) instead of throwing. SetPBMain and ResetPBMain work as a pair around a long
' task: the first shows and sizes the bar, and the second hides it and restores a maximum of 100.
Imports C1.C1Preview
Imports System.Drawing


Partial Public Class clCommon

    ''' <summary>
    ''' * Find a free object
    ''' * Search for a free object in a definite day and optional section.
    ''' * If a object is not avalible it will serach for it in a future period the the longest period and than the longest period in the past.
    ''' </summary>
    ''' <param name="dbConn"></param>
    ''' <param name="lFrom"></param>
    ''' <param name="lTill"></param>
    ''' <param name="Sectionid">Section to serach in</param>
    ''' <param name="TariffID">Tariff</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFreeobject(ByVal dbConn As ADODB.Connection, ByVal lFrom As Date, ByVal lTill As Date, Optional ByVal Sectionid As Int64 = 0, Optional ByVal TariffID As Int64 = 0, Optional ByVal lInternet As Boolean = False) As Int64
        ' Zero is the result when no object qualifies or when the query fails, because the catch
        ' only reports the error.
        GetFreeobject = 0
        Dim strSQL As String = ""
        ' For each object, the query computes two gaps from live reservations that are not of type
        ' Other. fldBefore is the number of days from the latest such reservation ending on or
        ' before lFrom up to lFrom, so a reservation ending two days before lFrom gives 2.
        ' fldAfter is the number of days from lTill to the earliest such reservation beginning on
        ' or after lTill. Dates are formatted as yyyy-MM-dd, so any time of day is ignored.
        ' Section rows are LEFT JOINed for lFrom's year only, so objects without a section that
        ' year still appear.
        Try

            'searching for a soulution that is free in the begin and end date
            'objects will be searchd for a section, a free object will first search in the past and than in the future, so the order is:  before -> indifferent -> after
            strSQL = " SELECT tblobjects.fldObjectid, fldObjectname,fldobjectsize,fldsection,tblobjectsections.fldsectionid," &
                    "(SELECT DATEDIFF('" & Format(lFrom, "yyyy-MM-dd") & "',max(fldenddate)) FROM tblreservation" &
                    " LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid" &
                    " WHERE tblreservationobjects.fldobjectid = tblobjects.fldobjectid AND fldenddate <= '" & Format(lFrom, "yyyy-MM-dd") & "'" &
                    " AND tblreservation.flddeleted = 0 AND tblreservation.fldtype <> " & ReservationType.Other & ") as fldBefore," &
                    "(SELECT DATEDIFF(MIN(fldbegindate),'" & Format(lTill, "yyyy-MM-dd") & "') FROM tblreservation" &
                    " LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid" &
                    " WHERE tblreservationobjects.fldobjectid = tblobjects.fldobjectid AND fldbegindate >= '" & Format(lTill, "yyyy-MM-dd") & "'" &
                    " AND tblreservation.fldDeleted = 0 AND tblreservation.fldtype <> " & ReservationType.Other & ") as fldAfter" &
                    " FROM tblobjects LEFT JOIN tblobjectsections on tblobjects.fldobjectid = tblobjectsections.fldobjectid and fldyear = " & lFrom.Year &
                    " WHERE fldDeleted = 0 "
            ' A Sectionid of 0 or less means no section filter. A positive one keeps only objects
            ' whose section row for lFrom's year matches, which drops objects with no section row.
            If Sectionid > 0 Then
                strSQL &= " and tblobjectsections.fldsectionid = " & Sectionid & " "
            End If
            ' A TariffID of 0 or less skips the tariff filter. A positive one keeps only objects
            ' listed for that tariff in tbltariffobjects.
            If TariffID > 0 Then
                strSQL &= " and tblobjects.fldobjectid in (select fldobjectid from tbltariffobjects where fldtariffid = " & TariffID & ")"
            End If
            ' When lInternet is set, only objects with fldinternetchanged = 1 are candidates.
            If lInternet Then
                strSQL &= " AND tblobjects.fldinternetchanged = 1 "
            End If

            ' Drops every object that has a live reservation overlapping the span, meaning one
            ' that begins before lTill and ends after lFrom. The comparisons are strict, so a
            ' reservation ending exactly on lFrom or starting exactly on lTill does not block the
            ' object. Deleted reservations, Other-type reservations and reservation ids of 0 or
            ' less never block.
            strSQL &= " AND NOT EXISTS ( SELECT fldobjectid from tblreservationobjects " &
               "LEFT JOIN tblreservation ON tblreservationobjects.fldreservationid = tblreservation.fldreservationid  " &
                    "WHERE fldbegindate < '" & Format(lTill, "yyyy-MM-dd") & "' AND fldenddate > '" & Format(lFrom, "yyyy-MM-dd") & "'" &
                    " AND tblreservation.flddeleted = 0 AND tblreservation.fldtype <> " & ReservationType.Other &
                    " AND tblreservation.fldreservationid > 0 AND tblobjects.fldobjectid = tblreservationobjects.fldobjectid GROUP BY tblreservationobjects.fldobjectid )"

            'Add Order
            strSQL &= " ORDER BY fldbefore,fldafter,fldsort"

            'Limit
            strSQL &= " limit 1;"

            ' The query sorts ascending on fldBefore, then fldAfter, then fldsort, and LIMIT 1
            ' keeps the first row. Between gaps of 1 and 5 days, the object with 1 wins. In MySQL,
            ' NULL sorts before numbers in ascending order. An object with no earlier booking has
            ' a NULL fldBefore, so it is ranked ahead of one with a gap of 0.
            Dim rs As New ADODB.Recordset
            rs.Open(strSQL, dbConn)
            If rs.EOF = False Then
                ' Only the id is read here; the other selected columns are not used by this
                ' method.
                GetFreeobject = rs.Fields("fldobjectid").Value
            End If
            rs.Close()

        Catch ex As Exception
            ' The error is reported together with the SQL text, and the function still returns 0.
            mysql.Errorhandler(ex.Message, ex.ToString, False, strSQL, 0, False, False)
        End Try
    End Function
    ''' <summary>
    ''' Hides the caption and the bar, and puts the bar's value and maximum back to 0 and 100.
    ''' </summary>
    Public Sub ResetPBMain()
        ' Any failure while touching the controls is ignored, so the caller carries on.
        Try
            Mainform.pbcaption.visible = False
            Mainform.pbmain.visible = False
            Mainform.pbmain.value = 0
            Mainform.pbmain.maximum = 100

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the bar at value 0 with the given maximum (default 100), and sets the caption text
    ''' when one is passed.
    ''' </summary>
    Public Sub SetPBMain(Optional ByVal caption As String = "", Optional ByVal maximum As Int64 = 100)
        Try
            ' A Nothing caption leaves the current text as it is. An empty caption clears the text
            ' but does not hide a caption that is already visible; only ResetPBMain hides it
            ' again.
            If IsNothing(caption) = False Then
                Mainform.pbcaption.text = caption
                If caption.Length > 0 Then Mainform.pbcaption.visible = True
            End If

            Mainform.pbmain.visible = True
            ' The value is reset to 0, so a bar reused from an earlier task starts again from
            ' zero.
            Mainform.pbmain.value = 0
            Mainform.pbmain.maximum = maximum

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Replaces a few two-character sequences that start with Ã by single accented letters and
    ''' returns the rest of the string unchanged. A Nothing argument makes the first Replace call
    ''' throw.
    ''' </summary>
    Public Function ConvertChars(ByVal lString As String) As String
        ConvertChars = lString
        ConvertChars = ConvertChars.Replace("Ãi", "á")
        ConvertChars = ConvertChars.Replace("Ã©", "é")
        ConvertChars = ConvertChars.Replace("Ã*", "í")
        ConvertChars = ConvertChars.Replace("Ã³", "ó")
        ConvertChars = ConvertChars.Replace("Ã¢", "â")
        ConvertChars = ConvertChars.Replace("Ã®", "î")
        ConvertChars = ConvertChars.Replace("Ã´", "ô")
        ConvertChars = ConvertChars.Replace("Ã»", "û")
    End Function
    ''' <summary>
    ''' Writes the text to the status label and refreshes the label right away, so the message
    ''' appears before the caller goes on.
    ''' </summary>
    Public Sub SetStatus(ByVal lText As String)
        Mainform.lblstatus.text = lText
        Mainform.lblstatus.refresh()
    End Sub
    ''' <summary>
    ''' Turns percent-encoded UTF-8 two-byte sequences (%C2xx and %C3xx, in all-upper or all-lower
    ''' hex) into single characters. It then repairs the same sequences read as single-byte text,
    ''' such as Ã followed by ©, and finally swaps the literal word singelquote for an apostrophe.
    ''' Replace is case-sensitive, so a mixed form such as %C3%a9 passes through unchanged. A
    ''' Nothing input throws on the first Replace.
    ''' </summary>
    Public Function CharTranslation(ByVal lvalue As String) As String
        ' The %C2 block runs first, and the characters it produces can feed the blocks that
        ' follow.
        CharTranslation = lvalue.Replace("%C2%A1", "¡")
        CharTranslation = CharTranslation.Replace("%c2%a1", "¡")
        CharTranslation = CharTranslation.Replace("%C2%A2", "¢")
        CharTranslation = CharTranslation.Replace("%c2%a2", "¢")
        CharTranslation = CharTranslation.Replace("%C2%A3", "£")
        CharTranslation = CharTranslation.Replace("%c2%a3", "£")
        CharTranslation = CharTranslation.Replace("%C2%A4", "¤")
        CharTranslation = CharTranslation.Replace("%c2%a4", "¤")
        CharTranslation = CharTranslation.Replace("%C2%A5", "¥")
        CharTranslation = CharTranslation.Replace("%c2%a5", "¥")
        CharTranslation = CharTranslation.Replace("%C2%A6", "¦")
        CharTranslation = CharTranslation.Replace("%c2%a6", "¦")
        CharTranslation = CharTranslation.Replace("%C2%A7", "§")
        CharTranslation = CharTranslation.Replace("%c2%a7", "§")
        CharTranslation = CharTranslation.Replace("%C2%A8", "¨")
        CharTranslation = CharTranslation.Replace("%c2%a8", "¨")
        CharTranslation = CharTranslation.Replace("%C2%A9", "©")
        CharTranslation = CharTranslation.Replace("%c2%a9", "©")
        CharTranslation = CharTranslation.Replace("%C2%AA", "ª")
        CharTranslation = CharTranslation.Replace("%c2%aa", "ª")
        CharTranslation = CharTranslation.Replace("%C2%AB", "«")
        CharTranslation = CharTranslation.Replace("%c2%ab", "«")
        CharTranslation = CharTranslation.Replace("%C2%AC", "¬")
        CharTranslation = CharTranslation.Replace("%c2%ac", "¬")
        CharTranslation = CharTranslation.Replace("%C2%AD", " ")
        CharTranslation = CharTranslation.Replace("%c2%ad", " ")
        CharTranslation = CharTranslation.Replace("%C2%AE", "®")
        CharTranslation = CharTranslation.Replace("%c2%ae", "®")
        CharTranslation = CharTranslation.Replace("%C2%AF", "¯")
        CharTranslation = CharTranslation.Replace("%c2%af", "¯")
        CharTranslation = CharTranslation.Replace("%C2%B0", "°")
        CharTranslation = CharTranslation.Replace("%c2%b0", "°")
        CharTranslation = CharTranslation.Replace("%C2%B1", "±")
        CharTranslation = CharTranslation.Replace("%c2%b1", "±")
        CharTranslation = CharTranslation.Replace("%C2%B2", "²")
        CharTranslation = CharTranslation.Replace("%c2%b2", "²")
        CharTranslation = CharTranslation.Replace("%C2%B3", "³")
        CharTranslation = CharTranslation.Replace("%c2%b3", "³")
        CharTranslation = CharTranslation.Replace("%C2%B4", "´")
        CharTranslation = CharTranslation.Replace("%c2%b4", "´")
        CharTranslation = CharTranslation.Replace("%C2%B5", "µ")
        CharTranslation = CharTranslation.Replace("%c2%b5", "µ")
        CharTranslation = CharTranslation.Replace("%C2%B6", "¶")
        CharTranslation = CharTranslation.Replace("%c2%b6", "¶")
        CharTranslation = CharTranslation.Replace("%C2%B7", "·")
        CharTranslation = CharTranslation.Replace("%c2%b7", "·")
        CharTranslation = CharTranslation.Replace("%C2%B8", "¸")
        CharTranslation = CharTranslation.Replace("%c2%b8", "¸")
        CharTranslation = CharTranslation.Replace("%C2%B9", "¹")
        CharTranslation = CharTranslation.Replace("%c2%b9", "¹")
        CharTranslation = CharTranslation.Replace("%C2%BA", "º")
        CharTranslation = CharTranslation.Replace("%c2%ba", "º")
        CharTranslation = CharTranslation.Replace("%C2%BB", "»")
        CharTranslation = CharTranslation.Replace("%c2%bb", "»")
        CharTranslation = CharTranslation.Replace("%C2%BC", "¼")
        CharTranslation = CharTranslation.Replace("%c2%bc", "¼")
        CharTranslation = CharTranslation.Replace("%C2%BD", "½")
        CharTranslation = CharTranslation.Replace("%c2%bd", "½")
        CharTranslation = CharTranslation.Replace("%C2%BE", "¾")
        CharTranslation = CharTranslation.Replace("%c2%be", "¾")
        CharTranslation = CharTranslation.Replace("%C2%BF", "¿")
        CharTranslation = CharTranslation.Replace("%c2%bf", "¿")

        ' Here %C3%83 becomes Ã, and %C2%A9 has already become © above. A doubly encoded
        ' %C3%83%C2%A9 therefore becomes Ã© and is reduced to é by the last block. This works only
        ' because the blocks run in this order.
        CharTranslation = CharTranslation.Replace("%C3%80", "À")
        CharTranslation = CharTranslation.Replace("%c3%80", "À")
        CharTranslation = CharTranslation.Replace("%C3%81", "Á")
        CharTranslation = CharTranslation.Replace("%c3%81", "Á")
        CharTranslation = CharTranslation.Replace("%C3%82", "Â")
        CharTranslation = CharTranslation.Replace("%C3%83", "Ã")
        CharTranslation = CharTranslation.Replace("%C3%84", "Ä")
        CharTranslation = CharTranslation.Replace("%C3%85", "Å")
        CharTranslation = CharTranslation.Replace("%C3%86", "Æ")
        CharTranslation = CharTranslation.Replace("%C3%87", "Ç")
        CharTranslation = CharTranslation.Replace("%C3%88", "È")
        CharTranslation = CharTranslation.Replace("%C3%89", "É")
        CharTranslation = CharTranslation.Replace("%C3%8A", "Ê")
        CharTranslation = CharTranslation.Replace("%C3%8B", "Ë")
        CharTranslation = CharTranslation.Replace("%C3%8C", "Ì")
        CharTranslation = CharTranslation.Replace("%C3%8D", "Í")
        CharTranslation = CharTranslation.Replace("%C3%8E", "Î")
        CharTranslation = CharTranslation.Replace("%C3%8F", "Ï")
        CharTranslation = CharTranslation.Replace("%C3%90", "Ð")
        CharTranslation = CharTranslation.Replace("%C3%91", "Ñ")
        CharTranslation = CharTranslation.Replace("%C3%92", "Ò")
        CharTranslation = CharTranslation.Replace("%C3%93", "Ó")
        CharTranslation = CharTranslation.Replace("%C3%94", "Ô")
        CharTranslation = CharTranslation.Replace("%C3%95", "Õ")
        CharTranslation = CharTranslation.Replace("%C3%96", "Ö")
        CharTranslation = CharTranslation.Replace("%C3%97", "×")
        CharTranslation = CharTranslation.Replace("%C3%98", "Ø")
        CharTranslation = CharTranslation.Replace("%C3%99", "Ù")
        CharTranslation = CharTranslation.Replace("%C3%9A", "Ú")
        CharTranslation = CharTranslation.Replace("%C3%9B", "Û")
        CharTranslation = CharTranslation.Replace("%C3%9C", "Ü")
        CharTranslation = CharTranslation.Replace("%C3%9D", "Ý")
        CharTranslation = CharTranslation.Replace("%C3%9E", "Þ")
        CharTranslation = CharTranslation.Replace("%C3%9F", "ß")
        CharTranslation = CharTranslation.Replace("%C3%A0", "à")
        CharTranslation = CharTranslation.Replace("%C3%A1", "á")
        CharTranslation = CharTranslation.Replace("%C3%A2", "â")
        CharTranslation = CharTranslation.Replace("%C3%A3", "ã")
        CharTranslation = CharTranslation.Replace("%C3%A4", "ä")
        CharTranslation = CharTranslation.Replace("%C3%A5", "å")
        CharTranslation = CharTranslation.Replace("%C3%A6", "æ")
        CharTranslation = CharTranslation.Replace("%C3%A7", "ç")
        CharTranslation = CharTranslation.Replace("%C3%A8", "è")
        CharTranslation = CharTranslation.Replace("%C3%A9", "é")
        CharTranslation = CharTranslation.Replace("%C3%AA", "ê")
        CharTranslation = CharTranslation.Replace("%C3%AB", "ë")
        CharTranslation = CharTranslation.Replace("%C3%AC", "ì")
        CharTranslation = CharTranslation.Replace("%C3%AD", "í")
        CharTranslation = CharTranslation.Replace("%C3%AE", "î")
        CharTranslation = CharTranslation.Replace("%C3%AF", "ï")
        CharTranslation = CharTranslation.Replace("%C3%B0", "ð")
        CharTranslation = CharTranslation.Replace("%C3%B1", "ñ")
        CharTranslation = CharTranslation.Replace("%C3%B2", "ò")
        CharTranslation = CharTranslation.Replace("%C3%B3", "ó")
        CharTranslation = CharTranslation.Replace("%C3%B4", "ô")
        CharTranslation = CharTranslation.Replace("%C3%B5", "õ")
        CharTranslation = CharTranslation.Replace("%C3%B6", "ö")
        CharTranslation = CharTranslation.Replace("%C3%B7", "÷")
        CharTranslation = CharTranslation.Replace("%C3%B8", "ø")
        CharTranslation = CharTranslation.Replace("%C3%B9", "ù")
        CharTranslation = CharTranslation.Replace("%C3%BA", "ú")
        CharTranslation = CharTranslation.Replace("%C3%BB", "û")
        CharTranslation = CharTranslation.Replace("%C3%BC", "ü")
        CharTranslation = CharTranslation.Replace("%C3%BD", "ý")
        CharTranslation = CharTranslation.Replace("%C3%BE", "þ")
        CharTranslation = CharTranslation.Replace("%C3%BF", "ÿ")
        CharTranslation = CharTranslation.Replace("%c3%82", "Â")
        CharTranslation = CharTranslation.Replace("%c3%83", "Ã")
        CharTranslation = CharTranslation.Replace("%c3%84", "Ä")
        CharTranslation = CharTranslation.Replace("%c3%85", "Å")
        CharTranslation = CharTranslation.Replace("%c3%86", "Æ")
        CharTranslation = CharTranslation.Replace("%c3%87", "Ç")
        CharTranslation = CharTranslation.Replace("%c3%88", "È")
        CharTranslation = CharTranslation.Replace("%c3%89", "É")
        CharTranslation = CharTranslation.Replace("%c3%8a", "Ê")
        CharTranslation = CharTranslation.Replace("%c3%8b", "Ë")
        CharTranslation = CharTranslation.Replace("%c3%8c", "Ì")
        CharTranslation = CharTranslation.Replace("%c3%8d", "Í")
        CharTranslation = CharTranslation.Replace("%c3%8e", "Î")
        CharTranslation = CharTranslation.Replace("%c3%8f", "Ï")
        CharTranslation = CharTranslation.Replace("%c3%90", "Ð")
        CharTranslation = CharTranslation.Replace("%c3%91", "Ñ")
        CharTranslation = CharTranslation.Replace("%c3%92", "Ò")
        CharTranslation = CharTranslation.Replace("%c3%93", "Ó")
        CharTranslation = CharTranslation.Replace("%c3%94", "Ô")
        CharTranslation = CharTranslation.Replace("%c3%95", "Õ")
        CharTranslation = CharTranslation.Replace("%c3%96", "Ö")
        CharTranslation = CharTranslation.Replace("%c3%97", "×")
        CharTranslation = CharTranslation.Replace("%c3%98", "Ø")
        CharTranslation = CharTranslation.Replace("%c3%99", "Ù")
        CharTranslation = CharTranslation.Replace("%c3%9a", "Ú")
        CharTranslation = CharTranslation.Replace("%c3%9b", "Û")
        CharTranslation = CharTranslation.Replace("%c3%9c", "Ü")
        CharTranslation = CharTranslation.Replace("%c3%9d", "Ý")
        CharTranslation = CharTranslation.Replace("%c3%9e", "Þ")
        CharTranslation = CharTranslation.Replace("%c3%9f", "ß")
        CharTranslation = CharTranslation.Replace("%c3%a0", "à")
        CharTranslation = CharTranslation.Replace("%c3%a1", "á")
        CharTranslation = CharTranslation.Replace("%c3%a2", "â")
        CharTranslation = CharTranslation.Replace("%c3%a3", "ã")
        CharTranslation = CharTranslation.Replace("%c3%a4", "ä")
        CharTranslation = CharTranslation.Replace("%c3%a5", "å")
        CharTranslation = CharTranslation.Replace("%c3%a6", "æ")
        CharTranslation = CharTranslation.Replace("%c3%a7", "ç")
        CharTranslation = CharTranslation.Replace("%c3%a8", "è")
        CharTranslation = CharTranslation.Replace("%c3%a9", "é")
        CharTranslation = CharTranslation.Replace("%c3%aa", "ê")
        CharTranslation = CharTranslation.Replace("%c3%ab", "ë")
        CharTranslation = CharTranslation.Replace("%c3%ac", "ì")
        CharTranslation = CharTranslation.Replace("%c3%ad", "í")
        CharTranslation = CharTranslation.Replace("%c3%ae", "î")
        CharTranslation = CharTranslation.Replace("%c3%af", "ï")
        CharTranslation = CharTranslation.Replace("%c3%b0", "ð")
        CharTranslation = CharTranslation.Replace("%c3%b1", "ñ")
        CharTranslation = CharTranslation.Replace("%c3%b2", "ò")
        CharTranslation = CharTranslation.Replace("%c3%b3", "ó")
        CharTranslation = CharTranslation.Replace("%c3%b4", "ô")
        CharTranslation = CharTranslation.Replace("%c3%b5", "õ")
        CharTranslation = CharTranslation.Replace("%c3%b6", "ö")
        CharTranslation = CharTranslation.Replace("%c3%b7", "÷")
        CharTranslation = CharTranslation.Replace("%c3%b8", "ø")
        CharTranslation = CharTranslation.Replace("%c3%b9", "ù")
        CharTranslation = CharTranslation.Replace("%c3%ba", "ú")
        CharTranslation = CharTranslation.Replace("%c3%bb", "û")
        CharTranslation = CharTranslation.Replace("%c3%bc", "ü")
        CharTranslation = CharTranslation.Replace("%c3%bd", "ý")
        CharTranslation = CharTranslation.Replace("%c3%be", "þ")
        CharTranslation = CharTranslation.Replace("%c3%bf", "ÿ")

        ' Repairs UTF-8 text that was read as single-byte characters, where each Ã plus the
        ' following character stands for one letter. For à and í the second characters are the
        ' no-break space and the soft hyphen, which are built here with ChrW(&HA0) and ChrW(&HAD).
        CharTranslation = CharTranslation.Replace("Ã" & ChrW(&HA0), "à")
        CharTranslation = CharTranslation.Replace("Ã¡", "á")
        CharTranslation = CharTranslation.Replace("Ã¢", "â")
        CharTranslation = CharTranslation.Replace("Ã£", "ã")
        CharTranslation = CharTranslation.Replace("Ã¤", "ä")
        CharTranslation = CharTranslation.Replace("Ã¥", "å")
        CharTranslation = CharTranslation.Replace("Ã¦", "æ")
        CharTranslation = CharTranslation.Replace("Ã§", "ç")
        CharTranslation = CharTranslation.Replace("Ã¨", "è")
        CharTranslation = CharTranslation.Replace("Ã©", "é")
        CharTranslation = CharTranslation.Replace("Ãª", "ê")
        CharTranslation = CharTranslation.Replace("Ã«", "ë")
        CharTranslation = CharTranslation.Replace("Ã¬", "ì")
        CharTranslation = CharTranslation.Replace("Ã" & ChrW(&HAD), "í")
        CharTranslation = CharTranslation.Replace("Ã®", "î")
        CharTranslation = CharTranslation.Replace("Ã¯", "ï")
        CharTranslation = CharTranslation.Replace("Ã°", "ð")
        CharTranslation = CharTranslation.Replace("Ã±", "ñ")
        CharTranslation = CharTranslation.Replace("Ã²", "ò")
        CharTranslation = CharTranslation.Replace("Ã³", "ó")
        CharTranslation = CharTranslation.Replace("Ã´", "ô")
        CharTranslation = CharTranslation.Replace("Ãµ", "õ")
        CharTranslation = CharTranslation.Replace("Ã¶", "ö")
        CharTranslation = CharTranslation.Replace("Ã·", "÷")
        CharTranslation = CharTranslation.Replace("Ã¸", "ø")
        CharTranslation = CharTranslation.Replace("Ã¹", "ù")
        CharTranslation = CharTranslation.Replace("Ãº", "ú")
        CharTranslation = CharTranslation.Replace("Ã»", "û")
        CharTranslation = CharTranslation.Replace("Ã¼", "ü")
        CharTranslation = CharTranslation.Replace("Ã½", "ý")
        CharTranslation = CharTranslation.Replace("Ã¾", "þ")
        CharTranslation = CharTranslation.Replace("Ã¿", "ÿ")
        ' Input that carries the word singelquote has it replaced by an apostrophe.
        CharTranslation = CharTranslation.Replace("singelquote", "'")
        CharTranslation = CharTranslation.Replace("ÃŸ", "ß")
        CharTranslation = CharTranslation.Replace("�", "ü")
        CharTranslation = CharTranslation.Replace("àª", "é")
        CharTranslation = CharTranslation.Replace("Ã¨", "è")
        CharTranslation = CharTranslation.Replace("Ã©)", "é")
        CharTranslation = CharTranslation.Replace("à©", "é")

    End Function


    ''' <summary>
    ''' Looks up the customer id stored for a key in tblkeys and returns 0 when the key is unknown.
    ''' There is no Try, so database errors reach the caller.
    ''' </summary>
    Public Function GetCustomerFromKey(ByVal dbconn As ADODB.Connection, ByVal strKey As String) As Int64
        GetCustomerFromKey = 0
        Dim rs As New ADODB.Recordset
        ' Backslashes are doubled before quotes are escaped. In the reverse order, the backslash
        ' added before each quote would itself be doubled and the quote would end the SQL literal.
        ' For example, O'Neil becomes O\'Neil in the statement.
        rs.Open(" SELECT fldcustomerid from tblkeys where fldkey = '" & strKey.Replace("\", "\\").Replace("'", "\'") & "';", dbconn)
        If rs.EOF = False Then
            GetCustomerFromKey = rs.Fields("fldcustomerid").Value
        End If
        rs.Close()
    End Function
    ''' <summary>
    ''' Returns the id of the customer's non-deleted reservation with the latest end date, or 0 when
    ''' there is none or the query fails. It opens and closes its own connection instead of taking
    ''' one.
    ''' </summary>
    Public Function getLastReservationfromCustomer(ByVal lCustomerid As Int64) As Int64
        getLastReservationfromCustomer = 0
        Try
            Dim localConn As ADODB.Connection = mysql.open("", "", "", "", True)

            Dim strSQL As String = "select fldreservationid from tblreservation where flddeleted = 0 and fldcustomer = " & lCustomerid & " order by fldenddate desc;"
            Dim clsRs As New ADODB.Recordset
            clsRs.Open(strSQL, localConn)

            If clsRs.EOF = False Then
                ' Only the first row is used. When two reservations share the latest end date, the
                ' ORDER BY does not fix which one comes first.
                getLastReservationfromCustomer = clsRs(0).Value
            End If
            clsRs.Close()

            mysql.Close(localConn)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Function
    ''' <summary>
    ''' Tries each entry of extentions in turn and returns the path of the first product picture
    ''' that exists on disk, or an empty string when none does. When several files exist, the order
    ''' of extentions decides which one is returned.
    ''' </summary>
    Public Function getProductPicture(ByVal lproduct) As String
        getProductPicture = ""
        For Each extention As String In extentions
            ' Example: product 42 with ".jpg" gives product42.jpg in the ST3(128) folder.
            Dim picture As String = IO.Path.Combine(ST3(128), "product" & lproduct & extention)
            If My.Computer.FileSystem.FileExists(picture) Then
                Return picture
            End If
        Next

    End Function

    ''' <summary>createing and increasing a number.
    ''' </summary>
    ''' <param name="lconnection"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAutonummer(ByVal lconnection As ADODB.Connection) As String
        ' Keeps a running counter in tblsettings2 under fldterminal 0 and fldid ST2(92). The row
        ' is created with value 0 on first use, then incremented and saved, so the first call
        ' returns 1 and the next returns 2. The number comes back as a string, and the caller's
        ' connection must allow updates.
        GetAutonummer = ""
        Dim strSQL As String
        Dim rs As New ADODB.Recordset


        strSQL = " SELECT * from tblsettings2 WHERE fldterminal = 0 and fldid = " & ST2(92) & ";"
        ' A dynamic cursor with optimistic locking lets the recordset add or change the row in
        ' place, without a separate INSERT or UPDATE statement.
        rs.Open(strSQL, lconnection, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rs.EOF Then
            rs.AddNew()
            rs("fldterminal").Value = 0
            rs("fldid").Value = ST2(92)
            rs("fldvalue").Value = 0
        End If
        ' The increment runs for both a new row and an existing row, so a new row is saved with 1,
        ' not 0.
        rs("fldvalue").Value += 1
        GetAutonummer = rs("fldvalue").Value
        ' Update writes the new value back; without it, every call would return the same number.
        rs.Update()
        rs.Close()

    End Function
    ''' <summary>
    ''' This void will get the last used sequence from tblReservationproducts for a definite reservation
    ''' This result will be increased with one
    ''' </summary>
    ''' <param name="dbconn">ADODB.Connection</param>
    ''' <param name="lReservationid">Int64</param>
    ''' <returns>Int64. Calculated sequence the editor should give the the user</returns>
    ''' <remarks></remarks>
    Public Function getLastCalcSequence(ByVal dbconn As ADODB.Connection, ByVal lReservationid As Int64) As Int64
        Dim strSQL As String = ""
        ' The result is 1 when the reservation has no product lines yet or when the query fails.
        getLastCalcSequence = 1
        Try
            Dim rs As New ADODB.Recordset
            strSQL = " SELECT MAX(fldSequence) as lastSequence FROM tblreservationproducts WHERE fldReservationid = " & lReservationid & ";"
            rs.Open(strSQL, dbconn)
            ' MAX over no rows gives one row holding NULL rather than an empty recordset, so the
            ' check is on DBNull and not on EOF. With a highest sequence of 4, the result is 5.
            If IsDBNull(rs.Fields("lastsequence").Value) = False Then
                getLastCalcSequence = CInt(rs.Fields("lastsequence").Value + 1)
            End If
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, strSQL, 0, False, False)
        End Try
    End Function
    ''' <summary>
    ''' Every info we need to send a message to the clients will be placed in a database were a clients service can ask every minute
    ''' </summary>
    ''' <param name="lfunction">String. SMS,Telephone</param>
    ''' <param name="lStatus">String. OK,Busy</param>
    ''' <param name="lMessage">String. message to display</param>
    ''' <param name="extention">Int64. extention to contact</param>
    ''' <remarks></remarks>
    Public Sub InsertInto3xcDB(ByVal lfunction As String, ByVal lStatus As String, ByVal lMessage As String, ByVal extention As Int64)
        Dim strSQL As String = ""
        Try
            ' Each text value has its backslashes doubled and then its quotes escaped, in that
            ' order for the same reason as in GetCustomerFromKey. extention is numeric and is
            ' inserted unquoted. The row gets the database's now() as its time, source 1 and
            ' fldprocessed 0, so it starts out as not processed.
            strSQL = "insert into tbl3cxmessages (fldid,flddatetime,fldsource,fldfunction,fldstatus,fldmessage,fldextention,fldprocessed)values(" &
                                "0,now(),1,'" & Replace(Replace(lfunction, "\", "\\"), "'", "\'") & "','" & Replace(Replace(lStatus, "\", "\\"), "'", "\'") & "','" & Replace(Replace(lMessage, "\", "\\"), "'", "\'") & "'," & extention & ",0);"
            'This is Velsarix If All are ok This will be source 1
            Dim localConn As ADODB.Connection = mysql.open("", "", "", "", True)
            ' A fresh connection is opened for this single insert and closed right after it.
            localConn.Execute(strSQL)
            mysql.Close(localConn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, strSQL, 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' As long as we use the old conversion way we need to find the 3cx extention belonging to a objectid
    ''' This Function gets it from the database
    ''' </summary>
    ''' <param name="lObjectid">Int64. The entery  tblObjects.fldObjectid </param>
    ''' <returns>tblObjects.fld3cxextention wich is the extention in 3cx beloging to this phone</returns>
    ''' <remarks></remarks>
    Public Function Get3CXExtention(ByVal lObjectid As Int64) As Int64
        Dim strSQL As String = ""
        ' Zero is returned when the object has no row or when the lookup fails.
        Get3CXExtention = 0
        Dim localConn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            strSQL = "select fld3cxextention from tblobjects where fldobjectid = " & lObjectid & ";"
            localConn = mysql.open("", "", "", "", True)

            rs = New ADODB.Recordset
            rs.Open(strSQL, localConn)
            If rs.EOF = False Then
                Get3CXExtention = rs.Fields("fld3cxextention").Value
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, strSQL, 0, False, False)
        Finally
            ' The recordset is closed only if it reached the open state, and the connection only
            ' if it was created. Cleanup therefore still runs when mysql.open or rs.Open fails.
            If rs IsNot Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
            If localConn IsNot Nothing Then mysql.Close(localConn)
        End Try
    End Function
    ''' <summary>
    ''' Resize a picture to fit in our designed place
    ''' </summary>
    ''' <param name="OldImage">Image. Original picture</param>
    ''' <param name="TargetHeight">Integer. Target height of the new picture</param>
    ''' <param name="TargetWidth">Integer. Target width of the new picture</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ScaleImage(OldImage As Image, TargetHeight As Integer, TargetWidth As Integer) As Image
        ' Scales the image while keeping its proportions. A non-zero TargetHeight sets the height
        ' and the width follows; otherwise TargetWidth sets the width and the height follows.
        ' TargetWidth is ignored whenever TargetHeight is given.
        Dim NewHeight As Integer = 0
        Dim NewWidth As Integer = 0
        Dim PercentOfWidth As Double
        If TargetHeight <> 0 Then
            ' For a 400 by 200 image with TargetHeight 100, the factor is 50, which gives a 200 by
            ' 100 result. Assigning the Double to an Integer rounds to the nearest whole number,
            ' with halves going to the even number.
            PercentOfWidth = ((100 * TargetHeight) / OldImage.Height)
            NewWidth = OldImage.Width * PercentOfWidth / 100
            NewHeight = TargetHeight
        Else
            ' If both targets are 0, this branch gives a 0 by 0 size, and the Bitmap constructor
            ' rejects it with an ArgumentException.
            PercentOfWidth = ((100 * TargetWidth) / OldImage.Width)
            NewHeight = OldImage.Height * PercentOfWidth / 100
            NewWidth = TargetWidth
        End If
        ' A new Bitmap is always returned, and OldImage is left unchanged.
        Return New Bitmap(OldImage, NewWidth, NewHeight)
    End Function

End Class
