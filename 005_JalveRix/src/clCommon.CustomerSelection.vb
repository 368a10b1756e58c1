' Gives the shared common class modal pickers for customers, reservations and dates, plus
' single-value lookups for customers, countries, letters and guarantees. Pickers return 0, an
' array seeded with 0, or False when the dialog is cancelled, and lookups fall back to a fixed
' default when no row matches. Most lookups run on a Connection the caller opened and leave it
' open, while SelectReservation, SelectReservations, SearchReservations and getCustomerCountry
' open their own through mysql.Open and close it. Exceptions inside the Try blocks go to
' clMySQL.Errorhandler, and the caller gets the default value.
Imports JalveRix.clGlobal
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Preview
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports ADODB

Partial Public Class clCommon

    ''' <summary>
    ''' Shows the customer search in single-row mode and returns column 0 of the current row. If
    ''' lName is not empty, the name is filled in and the search runs before the dialog appears, so
    ''' the user sees results at once. Returns 0 on cancel, when no data row is current, or on an
    ''' error.
    ''' </summary>
    Function GetCustomerID(Optional ByVal lType As enCustomerType = enCustomerType.Common, Optional ByVal lName As String = "") As Long
        Dim lReturn As Long = 0
        Try

            Dim frm As New frmSearchCustomerSimple()
            frm.vsResult.SelectionMode = SelectionModeEnum.Row
            ' Only the Company case changes the form, by setting blnCompany; every other type
            ' leaves the search at its defaults.
            Select Case lType
                Case enCustomerType.contact
                Case enCustomerType.Customer
                Case enCustomerType.customer
                Case enCustomerType.Company
                    frm.blnCompany = True
                Case enCustomerType.Common
            End Select

            If lName.Length > 0 Then
                frm.txtName.Text = lName
                frm.SearchResult()
            End If


            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Row 0 is treated as the header here, and the multi-select loops below also start
                ' at 1.
                If frm.vsResult.Row > 0 Then
                    lReturn = frm.vsResult.GetData(frm.vsResult.Row, 0)
                End If

            End If
            frm.Close()

        Catch ex As Exception
            Dim mysql As New clMySQL()
            mysql.Errorhandler(ex.Message, ex.ToString)

        End Try
        Return lReturn
    End Function
    ''' <summary>
    ''' Multi-select customer picker that collects column 0 of every selected row. Because i starts
    ''' at 0 and the array already has one slot, the first ID overwrites the seed 0. For example,
    ''' rows 2 and 5 holding IDs 17 and 42 give {17, 42}. Cancel, no selection or an error gives
    ''' {0}, so 0 marks "nothing picked".
    ''' </summary>
    Public Function getCustomerIDs(Optional ByVal lType As enCustomerType = enCustomerType.Common) As Array
        Dim larr(0) As Long
        larr(0) = 0
        Dim i As Integer = 0
        Try

            Dim frm As New frmSearchCustomerSimple()
            ' ListBox mode lets the user select several rows, which the loop below reads through
            ' Rows(j).Selected.
            frm.vsResult.SelectionMode = SelectionModeEnum.ListBox
            Select Case lType
                Case enCustomerType.contact
                Case enCustomerType.Customer
                Case enCustomerType.customer
                Case enCustomerType.Company
                    frm.blnCompany = True
                Case enCustomerType.Common
            End Select
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                For j = 1 To frm.vsResult.Rows.Count - 1
                    If frm.vsResult.Rows(j).Selected Then
                        ' ReDim Preserve grows the array by one slot for each selected row and
                        ' keeps the IDs already stored.
                        ReDim Preserve larr(i)
                        larr(i) = frm.vsResult.GetData(j, 0)
                        i += 1
                    End If
                Next
            End If
        Catch ex As Exception
            Dim mysql As New clMySQL()
            mysql.Errorhandler(ex.Message, ex.ToString)

        End Try
        Return larr
    End Function

    ''' <summary>
    ''' Opens a connection only for frm.Init, passing the customer and object filters and status
    ''' Onbepaald, and returns frm.result when the dialog ends with OK, otherwise 0.
    ''' </summary>
    Function SelectReservation(Optional ByVal lCustomer As Long = 0, Optional ByVal lObject As Long = 0) As Long
        Dim lReturn As Long = 0
        Try

            Dim dbconn As Connection
            Dim frm As New frmSearchReservation()
            dbconn = mysql.Open("", "", "", "", True)
            frm.Init(dbconn, lCustomer, lObject, ResStatus.Onbepaald)
            ' The connection is closed before the dialog is shown, so it serves only the Init
            ' call.
            mysql.Close(dbconn)

            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                lReturn = frm.result
            End If

        Catch ex As Exception
            Dim mysql As New clMySQL()
            mysql.Errorhandler(ex.Message, ex.ToString)

        End Try
        Return lReturn
    End Function

    ''' <summary>
    ''' Multi-select reservation picker that reads the reservation ID from column 1 rather than
    ''' column 0. Here i is incremented before each ReDim, so index 0 always stays 0 and the IDs
    ''' start at index 1. For example, selected IDs 310 and 312 give {0, 310, 312}. Callers must
    ''' skip element 0, unlike the array from getCustomerIDs.
    ''' </summary>
    Function SelectReservations(Optional ByVal lcustomer As Long = 0, Optional ByVal lObject As Long = 0) As Array
        Dim larr(0) As Long
        larr(0) = 0
        Dim i As Integer = 0
        Try

            Dim frm As New frmSearchReservation()
            frm.vsRes.SelectionMode = SelectionModeEnum.ListBox
            Dim dbconn As Connection
            dbconn = mysql.Open("", "", "", "", True)
            frm.Init(dbconn, lcustomer, lObject, ResStatus.Onbepaald)
            mysql.Close(dbconn)
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                For j = 1 To frm.vsRes.Rows.Count - 1
                    If frm.vsRes.Rows(j).Selected Then
                        i += 1
                        ReDim Preserve larr(i)
                        larr(i) = frm.vsRes.GetData(j, 1)
                    End If
                Next
            End If
        Catch ex As Exception
            Dim mysql As New clMySQL()
            mysql.Errorhandler(ex.Message, ex.ToString)

        End Try
        Return larr
    End Function

    ''' <summary>
    ''' Lets frmSelectReservation build a filter and returns the matching reservation IDs, laid out
    ''' like SelectReservations with index 0 held at 0. The form's Result is appended directly after
    ''' the table name, so it must be a complete clause, such as a WHERE condition, or empty.
    ''' </summary>
    Function SearchReservations() As Array
        Dim larr(0) As Long
        larr(0) = 0
        Dim i As Integer = 0
        Dim sSQL As String = ""
        Dim dbconn As Connection = Nothing
        Dim rs As Recordset = Nothing
        Try
            Dim frm As New frmSelectReservation()
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                sSQL = "select fldreservationid from tblreservation " & frm.Result
                dbconn = mysql.Open("", "", "", "", True)
                rs = New Recordset
                ' A forward-only, read-only cursor fits here because the rows are read once in
                ' order.
                rs.Open(sSQL, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                While Not rs.EOF
                    i += 1
                    ReDim Preserve larr(i)
                    larr(i) = rs.Fields("fldreservationid").Value
                    rs.MoveNext()
                End While
            End If
            frm.Close()
        Catch ex As Exception
            ' sSQL is passed along so the error report shows the exact statement that failed,
            ' including the form's filter.
            mysql.Errorhandler(ex.Message, ex.ToString, , sSQL)

        Finally
            ' Checking State avoids calling Close on a recordset whose Open threw; the connection
            ' is closed only if it was actually opened.
            If rs IsNot Nothing AndAlso rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
        End Try
        Return larr
    End Function

    ''' <summary>
    ''' Returns "name firstname" of the customer's contact with fldindex 0, trimmed in SQL so that a
    ''' blank first name leaves no trailing space. Returns "" when there is no such contact. The
    ''' caller's connection stays open.
    ''' </summary>
    Function GetCustomerName(ByVal dbconn As Connection, ByVal lid As Long) As String
        Dim lReturn As String = ""
        Dim mysql As New clMySQL
        Try

            Dim rs As New Recordset
            rs.Open(" select trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) as name from tblcustomercontacts where tblcustomercontacts.fldcustomerid = " & lid & " AND tblcustomercontacts.fldindex = 0;", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                lReturn = rs.Fields("name").Value
            End If
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)

        End Try
        Return lReturn
    End Function

    ''' <summary>
    ''' Declared As String but built from a Long, so the result is the country ID as text, for
    ''' example "12", or "-1" when the customer has no row.
    ''' </summary>
    Function getCustomerCountry(ByVal lCustomerid As Long) As String
        Dim dbconn As Connection
        Dim mysql As New clMySQL
        Dim lcountry As Long = -1

        ' Open sits before the Try, so a failure to connect reaches the caller instead of
        ' Errorhandler; once open, Finally always closes the connection.
        dbconn = mysql.Open("", "", "", "", True)
        Try
            Dim rs As New Recordset
            rs.Open("select fldcountry from tblcustomerids where fldcustomerid = " & lCustomerid & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                lcountry = rs.Fields("fldcountry").Value
            End If
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            mysql.Close(dbconn)

        End Try
        Return lcountry
    End Function



    ''' <summary>
    ''' Returns the fldversion of the letter template, or 0 if the letter does not exist or the
    ''' query fails.
    ''' </summary>
    Function getdocumentversion(ByVal dbconn As Connection, ByVal ldoc As Long) As Integer
        Dim lReturn As Integer = 0

        Try
            Dim lrs As New Recordset
            lrs.Open("Select fldversion from tbldefaultletters where fldletterid = " & ldoc & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If lrs.EOF = False Then
                lReturn = lrs.Fields("fldversion").Value
            End If
            lrs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try

        Return lReturn
    End Function



    ''' <summary>
    ''' Prefers fldemail1 and falls back to fldemail2 only when the first is an empty string. For
    ''' example, "" and "b@x" give "b@x". Returns "" when the customer has no row.
    ''' </summary>
    Function GetCustomerEmail(ByVal dbconn As Connection, ByVal lid As Long) As String
        Dim lReturn As String = ""
        Dim mysql As New clMySQL
        Try

            Dim rs As New Recordset
            rs.Open(" select fldemail1,fldemail2 from tblcustomerids where fldcustomerid = " & lid & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                lReturn = rs.Fields("fldemail1").Value
                If lReturn.Length = 0 Then lReturn = rs.Fields("fldemail2").Value
            End If
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)

        End Try
        Return lReturn
    End Function


    ''' <summary>
    ''' Looks up the template name of a letter ID, returning "" when there is no match.
    ''' </summary>
    Function GetDocumentName(ByVal dbconn As Connection, ByVal document As Long) As String
        Dim sref As String = ""
        Try

            Dim rs As New Recordset
            rs.Open("select fldlettername from tbldefaultletters where fldletterid = " & document & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                sref = rs.Fields("fldlettername").Value
            End If
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)
        End Try
        Return sref

    End Function
    ''' <summary>
    ''' Linear search that returns the description of the first item whose ID matches, or "" when
    ''' none does.
    ''' </summary>
    Function FindDescriptionInItems(ByVal list As List(Of clsLibrary.lstItem), ByVal lID As Integer) As String
        Dim lReturn As String = ""
        For Each litem In list
            If litem.GetID = lID Then
                lReturn = litem.GetDescription
                Exit For
            End If
        Next

        Return lReturn
    End Function
    ''' <summary>
    ''' Returns the ID of the first item whose description matches exactly. With no match the
    ''' function reaches End Function and returns the Integer default 0.
    ''' </summary>
    Function FindIdInItems(ByVal list As List(Of clsLibrary.lstItem), ByVal lDescription As String) As Integer
        For Each litem In list
            If litem.GetDescription = lDescription Then
                Return litem.GetID
            End If
        Next

    End Function
    ''' <summary>
    ''' Every item in the combo box must be a clsLibrary.lstCountry, or the assignment below fails.
    ''' Returns the index of the first matching ID, or -1 when none matches, which fits
    ''' SelectedIndex where -1 means no selection.
    ''' </summary>
    Function GetCountyIndex(ByVal lobject As ComboBox, ByVal ID As Long) As Integer
        For i As Integer = 0 To lobject.Items.Count - 1
            Dim li As clsLibrary.lstCountry = lobject.Items.Item(i)
            If li.GetID = ID Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Returns True when no other live reservation holds the object during the period. Two periods
    ''' clash when the existing begin is before the new end and the existing end is after the new
    ''' begin. So days 10–15 and 15–20 do not clash, which lets one booking start on the day another
    ''' ends. The reservation being edited (lReservation) is excluded, so it does not clash with
    ''' itself. Only the date part is compared, since both bounds are formatted as yyyy-MM-dd.
    ''' </summary>
    Public Function CheckObjectFree(ByVal dbconn As Connection, ByVal lObjectid As Long, ByVal lBegin As Date, ByVal lend As Date, Optional ByVal lReservation As Long = 0) As Boolean
        Dim success As Boolean = True
        Dim mysql As New clMySQL

        ' The tblreservation conditions in WHERE drop object rows with no matching reservation.
        ' Deleted reservations, type 8 and reservation IDs of 0 or below never count as occupying
        ' the object.
        Dim sSQL As String = " SELECT tblreservation.fldReservationID " & _
                                " FROM tblreservationobjects LEFT JOIN tblreservation " & _
                                " ON tblreservationobjects.fldReservationID = tblreservation.fldReservationID " & _
                                " WHERE tblreservationobjects.fldReservationID <> " & lReservation & " " & _
                                " AND tblreservationobjects.fldObjectID = " & lObjectid & " " & _
                                " AND tblreservation.fldBegindate < '" & Format(lend, "yyyy-MM-dd") & "' " & _
                                " AND tblreservation.fldEnddate > '" & Format(lBegin, "yyyy-MM-dd") & "' " & _
                                " AND tblreservation.fldDeleted = 0 AND tblreservation.fldtype <> " & 8 & " " & _
                                " AND tblreservationobjects.fldReservationID > 0  ;"
        Try

            Dim rs As New Recordset
            rs.Open(sSQL, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                success = False
            End If
            rs.Close()

        Catch ex As Exception
            ' A failed query reports the object as not free, so the result is False whenever the
            ' check cannot be completed.
            success = False
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try


        Return success
    End Function
    ''' <summary>
    ''' Builds a label block from lines joined with LF: an optional title line, "name firstname",
    ''' the address, "zip city" with the state appended when present, and the country short name.
    ''' For example, an empty title gives "Smith John⏎Main St 1⏎1234 Town⏎LU". The LEFT JOIN keeps
    ''' the customer row even without a contact at index 0. Returns "" if the customer ID is not
    ''' found.
    ''' </summary>
    Function SetFullCustomer(ByVal dbconn As Connection, ByVal lID As Long) As String
        Dim sReturn As String = ""
        Try


            Dim rs As New Recordset
            rs.Open(" SELECT " & _
    " tblcustomerids.fldtitle, tblcustomercontacts.fldname, tblcustomercontacts.fldfirstname1,tblcustomercontacts.fldadress,tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity,(select fldshortname from tblcountry where tblcountry.fldcountry = tblcustomerids.fldcountry) as country,tblcustomercontacts.fldstate" & _
    " from tblcustomerids LEFT JOIN tblcustomercontacts" & _
    " ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid" & _
    " AND tblcustomercontacts.fldindex = 0" & _
    " where tblcustomerids.fldcustomerid = " & lID & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            If rs.EOF = False Then
                Dim sname As String = rs.Fields("fldtitle").Value
                If sname.Length = 0 Then
                    sname = rs.Fields("fldname").Value & " " & rs.Fields("fldfirstname1").Value
                Else
                    sname = sname + ControlChars.Lf & rs.Fields("fldname").Value & " " & rs.Fields("fldfirstname1").Value
                End If
                sname += ControlChars.Lf & rs.Fields("fldadress").Value
                sname += ControlChars.Lf & rs.Fields("fldzipcode").Value & " " & rs.Fields("fldcity").Value
                ' Appending "" turns a DBNull state into an empty string, so the Length test
                ' works.
                Dim lstate As String = rs.Fields("fldstate").Value & ""
                If lstate.Length > 0 Then sname += " " & lstate
                sname += ControlChars.Lf & rs.Fields("country").Value
                sReturn = sname
            End If

            rs.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
        Return sReturn
    End Function

    ''' <summary>
    ''' Returns the fldtva text of the customer, or "" when the customer is missing. sSQL lives
    ''' outside the Try so the error report can include it.
    ''' </summary>
    Function GetCustomerTVA(ByVal dbconn As Connection, ByVal lcustomerid As Long) As String
        Dim lReturn As String = ""
        Dim sSQL As String = ""
        Try
            sSQL = "select fldtva from tblcustomerids where fldcustomerid = " & lcustomerid & ";"
            Dim rs As New Recordset
            rs.Open(sSQL, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                lReturn = rs.Fields("fldtva").Value
            End If
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, , sSQL)

        End Try
        Return lReturn
    End Function

    ''' <summary>
    ''' SUM always yields one row but gives NULL when the reservation has no guarantees, hence the
    ''' IsDBNull check, which leaves 0. For example, rows (2 × 50) and (1 × 25) total 125.
    ''' </summary>
    Function GetGuaranteeTotal(ByVal dbconn As Connection, ByVal lReservation As Long) As Double
        Dim lreturn As Double = 0
        Try

            Dim rs As New Recordset
            rs.Open(" SELECT sum(fldqty*fldprice) as price from tblguarantees where fldreservationid = " & lReservation & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
            If IsDBNull(rs.Fields("price").Value) = False Then
                lreturn = rs.Fields("price").Value
            End If
            rs.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
        Return lreturn
    End Function


    ''' <summary>
    ''' Returns the two-letter ISO code of the country ID. The default "LU" is kept when no row
    ''' matches or the query fails. The ID is written into the SQL as a quoted literal.
    ''' </summary>
    Function getCountryIso(ByVal dbconn As Connection, ByVal id As Long) As String
        Dim lreturn As String = "LU"
        Try
            Dim rs As New Recordset
            rs.Open(" select fldiso from tblcountry where fldcountry = '" & id & "';", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                lreturn = rs.Fields("fldiso").Value
            End If
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
        Return lreturn
    End Function
    ''' <summary>
    ''' The fallbacks depend on the case. With no matching row the result stays "LU". With a row
    ''' whose fldiso3 is empty it becomes "BEL". With an error before that check it stays "LU".
    ''' </summary>
    Function getCountryIso3(ByVal dbconn As Connection, ByVal id As Long) As String
        Dim lreturn As String = "LU"
        Try
            Dim rs As New Recordset
            rs.Open(" select fldiso3 from tblcountry where fldcountry = '" & id & "';", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                lreturn = rs.Fields("fldiso3").Value
            End If
            rs.Close()
            If lreturn.Length = 0 Then lreturn = "BEL"
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
        Return lreturn
    End Function
    ''' <summary>
    ''' Reverse lookup from ISO code to country ID through a parameterised Command, so the code is
    ''' never spliced into the SQL text. A Nothing code is sent as "". Returns -1 when no country
    ''' matches.
    ''' </summary>
    Function GetCountryIdFromIso(ByVal dbconn As Connection, ByVal lIso As String) As Integer
        Dim lreturn As Integer = -1
        Try
            Dim rs As New Recordset
            Dim cmd As New Command
            cmd.ActiveConnection = dbconn
            cmd.CommandText = " select fldcountry from tblcountry where fldiso = ?;"
            cmd.Parameters.Append(cmd.CreateParameter("fldiso", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 255, If(lIso, "")))
            rs.Open(cmd, , CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rs.EOF = False Then
                lreturn = rs.Fields("fldcountry").Value
            End If
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
        Return lreturn
    End Function

    ''' <summary>
    ''' Single-day calendar picker. SelectedDate is both the initial selection and the output, and
    ''' it is overwritten, with the time cut off, only when the user confirms with OK. Description,
    ''' when not empty, becomes the window caption.
    ''' </summary>
    Function SelectDate(ByRef SelectedDate As DateTime, Optional ByVal Description As String = "") As Boolean
        Dim lReturn As Boolean = False
        Dim frm As New frmCalendar
        frm.MC.MaxSelectionCount = 1
        frm.MC.SelectionStart = SelectedDate
        frm.MC.SelectionEnd = SelectedDate

        If Description.Length > 0 Then
            frm.Text = Description
        End If
        If (frm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            SelectedDate = frm.MC.SelectionStart.Date
            lReturn = True
        End If
        frm.Close()
        frm = Nothing

        Return lReturn

    End Function

    ''' <summary>
    ''' Range picker that updates both ByRef dates, with times stripped, only on OK, and returns
    ''' whether the user confirmed. Date is a value type, so both IsNothing checks pass for any
    ''' value, including the default Date.
    ''' </summary>
    Public Function Selectdates(ByRef Startdate As Date, ByRef StopDate As Date) As Boolean
        Dim frm As New frmCalendar
        Dim lreturn As Boolean = False
        If Not IsNothing(Startdate) Then frm.MC.SelectionStart = Startdate
        If Not IsNothing(StopDate) Then frm.MC.SelectionEnd = StopDate

        If (frm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Startdate = frm.MC.SelectionStart.Date
            StopDate = frm.MC.SelectionEnd.Date
            lreturn = True
        End If
        frm.Close()
        frm = Nothing
        Return lreturn
    End Function


    ''' <summary>
    ''' Copies the list box items into a typed list in display order. Each item must be a
    ''' clsLibrary.clReservationObjects, or the For Each cast throws.
    ''' </summary>
    Function ObjectsToList(ByVal lList As ListBox) As List(Of clsLibrary.clReservationObjects)

        Dim lReturnList As New List(Of clsLibrary.clReservationObjects)

        For Each lObject As clsLibrary.clReservationObjects In lList.Items

            lReturnList.Add(lObject)

        Next
        Return lReturnList
    End Function

End Class
