' Lets a user review and enter meter readings for every object booked on one reservation, then
' stores them as new rows in tblenergydata. LoadForReservation must run first: it fills vs with
' one row per object and energy type in use, holding the newest stored reading as the old value
' and today as the new date. New readings are typed in, pulled per row through icy by ReadICY, or
' fetched over HTTP with Chilkat by btReadValvaDex_Click. SaveValues inserts every row that has a
' numeric new value. Accept can first push on/off and power through SetICY, can run calculation
' afterwards, and closes the form with OK; the Activated handler runs this path by itself when
' autoread was requested.
Option Explicit On

Imports JalveRix
Imports ADODB
Imports DormeRex

Public Class frmEnergyForReservation
    ''' <summary>
    ''' Reservation id kept from LoadForReservation and passed to the Procedures calls in
    ''' calculation; it stays 0 until a load has run.
    ''' </summary>
    Dim currentReservation As Long = 0
    Dim mysql As clMySQL = New clMySQL
    ''' <summary>
    ''' Count of rows returned by the reservation's object query; calculation passes False as its
    ''' date flag when this is exactly 1. Only LoadForReservation changes it, and only by
    ''' incrementing.
    ''' </summary>
    Dim QTYobjects As Integer = 0
    Dim CM As clCommon = New clCommon
    ''' <summary>
    ''' Assigned in the Finally of LoadForReservation, so it takes the caller's value even when
    ''' loading failed; the Activated handler reads it on every activation.
    ''' </summary>
    Dim boAutoread As Boolean = False

    ''' <summary>
    ''' Builds the caption and all rows of vs from the database for one reservation; rows are
    ''' appended object by object, in the order electricity, night electricity, water, gas.
    ''' </summary>
    Public Sub LoadForReservation(ByVal dbconn As Connection, ByVal lReservationid As Long, Optional blnautoread As Boolean = False)
        Try
            currentReservation = lReservationid
            ' The name subquery takes the customer contact with fldindex 0 and joins surname and
            ' first name with a space; when no reservation matches, the caption is left as it was.
            Dim sql As String = " select fldyear,fldresnr,(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0)as name from tblreservation where fldreservationid = " & currentReservation & ";"
            Dim rs As New Recordset
            rs.Open(sql, dbconn)
            If Not rs.EOF Then
                Me.Text = "Energie ingave voor resevering " & rs.Fields(0).Value & ", " & rs.Fields(1).Value & " (" & rs.Fields(2).Value & ")"
            End If
            rs.Close()
            Dim CC As Integer = 0
            If clGlobal.ST2(clGlobal.S2.enEnergyElectricityUsed) > 0 Then CC += 1
            If clGlobal.ST2(clGlobal.S2.enEnergyElectricityNightUsed) > 0 Then CC += 1
            If clGlobal.ST2(clGlobal.S2.enEnergyWaterUsed) > 0 Then CC += 1
            If clGlobal.ST2(clGlobal.S2.enEnergyGasUsed) > 0 Then CC += 1
            ' Repainting is switched off while rows are appended one by one and switched back on
            ' after AutoSizeCols at the end of the Try.
            vs.Redraw = False
            ' The left join keeps every tblreservationobjects row of the reservation even when
            ' tblobjects has no matching object.
            sql = "select tblreservationobjects.fldobjectid, tblobjects.fldobjectname, tblobjects.fldbeflex01, tblobjects.fldbeflex02 from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid where tblreservationobjects.fldreservationid = " & currentReservation & ";"
            rs = New Recordset
            rs.Open(sql, dbconn)
            ' Drops all earlier data rows and keeps only row 0, so data rows start at index 1;
            ' every loop in this class runs from 1 to Rows.Count - 1.
            vs.Rows.Count = 1
            Do While Not rs.EOF
                QTYobjects += 1
                ' Column 0 of each added row holds this item; SaveValues and calculation get the
                ' object id back through its GetID.
                Dim lstobj As clsLibrary.lstItem = New clsLibrary.lstItem(CStr(rs.Fields("fldobjectid").Value), CStr(rs.Fields("fldobjectname").Value), "", 0)
                ' Each of the four blocks adds a row only when the ST2 entry for that type is
                ' positive and the object has a tblenergysettings row for that type with fldused
                ' true, so one object yields between 0 and 4 rows.
                If clGlobal.ST2(clGlobal.S2.enEnergyElectricityUsed) > 0 Then
                    Dim rsset As New Recordset
                    ' Both subqueries take the tblenergydata row with the highest fldid for the
                    ' same object and type; when there is none, fldvalue and flddate are NULL.
                    sql = "select fldused,(select fldvalue from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as fldvalue,(select flddate from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as flddate,fldicyid,fldicycurstatus,fldicycurpower from tblenergysettings where fldobjectid = " & rs.Fields("fldobjectid").Value & " and fldtype = " & clGlobal.enEnergy.Electricity & ";"
                    rsset.Open(sql, dbconn)
                    If Not rsset.EOF Then
                        If CType(rsset.Fields("fldused").Value, Boolean) = True Then
                            vs.Rows.Count += 1
                            Dim Rc As Integer = vs.Rows.Count - 1
                            vs(Rc, 0) = lstobj
                            vs(Rc, 1) = clGlobal.enEnergy.Electricity
                            vs.SetCellImage(Rc, 2, My.Resources.Electriciteit)
                            ' With no earlier reading the old value is 0.
                            If Not IsDBNull(rsset.Fields("fldvalue").Value) Then
                                vs(Rc, "od1") = rsset.Fields("fldvalue").Value
                            Else
                                vs(Rc, "od1") = 0
                            End If
                            If Not IsDBNull(rsset.Fields("flddate").Value) Then
                                ' When flddate arrives as binary, the text from CM.ByteTostring is
                                ' read by position: year from characters 0 to 3, month from 5 to
                                ' 6, day from 8 to 9; anything after position 9 is ignored.
                                If rsset.Fields("flddate").Type = ADODB.DataTypeEnum.adBinary Then
                                    Dim strdate As String = CM.ByteTostring(CType(rsset.Fields("flddate").Value, System.Byte()))
                                    Dim d As Date = DateSerial(CInt(strdate.Substring(0, 4)), CInt(strdate.Substring(5, 2)), CInt(strdate.Substring(8, 2)))
                                    vs(Rc, "od2") = d
                                Else
                                    Dim d As Date = CDate(rsset.Fields("flddate").Value)
                                    vs(Rc, "od2") = d
                                End If
                            Else
                                ' With no earlier reading the old date defaults to today.
                                vs(Rc, "od2") = Now.Date
                            End If
                            ' The new date always starts as today; ReadICY or btReadValvaDex_Click
                            ' may overwrite it.
                            vs(Rc, "nd2") = Now.Date
                            vs(Rc, "onoff") = CBool(rsset.Fields("fldicycurstatus").Value)
                            vs(Rc, "power") = rsset.Fields("fldicycurpower").Value
                            vs(Rc, "fldicyid") = rsset.Fields("fldicyid").Value
                            ' Only electricity rows (fldbeflex01) and water rows (fldbeflex02) get
                            ' a beflexid; btReadValvaDex_Click skips rows whose beflexid converts
                            ' to 0.
                            vs(Rc, "beflexid") = rs.Fields("fldbeflex01").Value
                        End If
                    End If
                    rsset.Close()
                End If
                ' Same steps as the electricity block with the ElectricityNight type and its own
                ' image; no beflexid is set here.
                If clGlobal.ST2(clGlobal.S2.enEnergyElectricityNightUsed) > 0 Then
                    Dim rsset As New Recordset
                    rsset.Open("select fldused,(select fldvalue from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as fldvalue,(select flddate from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as flddate,fldicyid,fldicycurstatus,fldicycurpower from tblenergysettings where fldobjectid = " & rs.Fields("fldobjectid").Value & " and fldtype = " & clGlobal.enEnergy.ElectricityNight & ";", dbconn)
                    If Not rsset.EOF Then
                        If CType(rsset.Fields("fldused").Value, Boolean) = True Then
                            vs.Rows.Count += 1
                            Dim Rc As Integer = vs.Rows.Count - 1
                            vs(Rc, 0) = lstobj
                            vs(Rc, 1) = clGlobal.enEnergy.ElectricityNight
                            vs.SetCellImage(Rc, 2, My.Resources.Electriciteit_nacht)
                            If Not IsDBNull(rsset.Fields("fldvalue").Value) Then
                                vs(Rc, "od1") = rsset.Fields("fldvalue").Value
                            Else
                                vs(Rc, "od1") = 0
                            End If
                            If Not IsDBNull(rsset.Fields("flddate").Value) Then
                                If rsset.Fields("flddate").Type = ADODB.DataTypeEnum.adBinary Then
                                    Dim strdate As String = CM.ByteTostring(CType(rsset.Fields("flddate").Value, System.Byte()))
                                    Dim d As Date = DateSerial(CInt(strdate.Substring(0, 4)), CInt(strdate.Substring(5, 2)), CInt(strdate.Substring(8, 2)))
                                    vs(Rc, "od2") = d
                                Else
                                    Dim d As Date = CDate(rsset.Fields("flddate").Value)
                                    vs(Rc, "od2") = d
                                End If
                            Else
                                vs(Rc, "od2") = Now.Date
                            End If
                            vs(Rc, "nd2") = Now.Date
                            vs(Rc, "onoff") = CBool(rsset.Fields("fldicycurstatus").Value)
                            vs(Rc, "power") = rsset.Fields("fldicycurpower").Value
                            vs(Rc, "fldicyid") = rsset.Fields("fldicyid").Value
                        End If
                    End If
                    rsset.Close()
                End If
                ' Same steps for water; beflexid comes from the object's fldbeflex02.
                If clGlobal.ST2(clGlobal.S2.enEnergyWaterUsed) > 0 Then
                    Dim rsset As New Recordset
                    rsset.Open("select fldused,(select fldvalue from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as fldvalue,(select flddate from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as flddate,fldicyid,fldicycurstatus,fldicycurpower from tblenergysettings where fldobjectid = " & rs.Fields("fldobjectid").Value & " and fldtype = " & clGlobal.enEnergy.Water & ";", dbconn)
                    If Not rsset.EOF Then
                        If CType(rsset.Fields("fldused").Value, Boolean) = True Then
                            vs.Rows.Count += 1
                            Dim Rc As Integer = vs.Rows.Count - 1
                            vs(Rc, 0) = lstobj
                            vs(Rc, 1) = clGlobal.enEnergy.Water
                            vs.SetCellImage(Rc, 2, My.Resources.Water)
                            If Not IsDBNull(rsset.Fields("fldvalue").Value) Then
                                vs(Rc, "od1") = rsset.Fields("fldvalue").Value
                            Else
                                vs(Rc, "od1") = 0
                            End If
                            If Not IsDBNull(rsset.Fields("flddate").Value) Then
                                If rsset.Fields("flddate").Type = ADODB.DataTypeEnum.adBinary Then
                                    Dim strdate As String = CM.ByteTostring(CType(rsset.Fields("flddate").Value, System.Byte()))
                                    Dim d As Date = DateSerial(CInt(strdate.Substring(0, 4)), CInt(strdate.Substring(5, 2)), CInt(strdate.Substring(8, 2)))
                                    vs(Rc, "od2") = d
                                Else
                                    Dim d As Date = CDate(rsset.Fields("flddate").Value)
                                    vs(Rc, "od2") = d
                                End If
                            Else
                                vs(Rc, "od2") = Now.Date
                            End If
                            vs(Rc, "nd2") = Now.Date
                            vs(Rc, "onoff") = CBool(rsset.Fields("fldicycurstatus").Value)
                            vs(Rc, "power") = rsset.Fields("fldicycurpower").Value
                            vs(Rc, "fldicyid") = rsset.Fields("fldicyid").Value
                            vs(Rc, "beflexid") = rs.Fields("fldbeflex02").Value
                        End If
                    End If
                    rsset.Close()
                End If
                ' Same steps for gas; no beflexid is set here.
                If clGlobal.ST2(clGlobal.S2.enEnergyGasUsed) > 0 Then
                    Dim rsset As New Recordset
                    rsset.Open("select fldused,(select fldvalue from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as fldvalue,(select flddate from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as flddate,fldicyid,fldicycurstatus,fldicycurpower from tblenergysettings where fldobjectid = " & rs.Fields("fldobjectid").Value & " and fldtype = " & clGlobal.enEnergy.GAS & ";", dbconn)
                    If Not rsset.EOF Then

                        If CType(rsset.Fields("fldused").Value, Boolean) = True Then
                            vs.Rows.Count += 1
                            Dim Rc As Integer = vs.Rows.Count - 1
                            vs(Rc, 0) = lstobj
                            vs(Rc, 1) = clGlobal.enEnergy.GAS
                            vs.SetCellImage(Rc, 2, My.Resources.GAS)
                            If Not IsDBNull(rsset.Fields("fldvalue").Value) Then
                                vs(Rc, "od1") = rsset.Fields("fldvalue").Value
                            Else
                                vs(Rc, "od1") = 0
                            End If
                            If Not IsDBNull(rsset.Fields("flddate").Value) Then
                                If rsset.Fields("flddate").Type = ADODB.DataTypeEnum.adBinary Then
                                    Dim strdate As String = CM.ByteTostring(CType(rsset.Fields("flddate").Value, System.Byte()))
                                    Dim d As Date = DateSerial(CInt(strdate.Substring(0, 4)), CInt(strdate.Substring(5, 2)), CInt(strdate.Substring(8, 2)))
                                    vs(Rc, "od2") = d
                                Else
                                    Dim d As Date = CDate(rsset.Fields("flddate").Value)
                                    vs(Rc, "od2") = d
                                End If
                            Else
                                vs(Rc, "od2") = Now.Date
                            End If
                            vs(Rc, "nd2") = Now.Date
                            vs(Rc, "onoff") = CBool(rsset.Fields("fldicycurstatus").Value)
                            vs(Rc, "power") = rsset.Fields("fldicycurpower").Value
                            vs(Rc, "fldicyid") = rsset.Fields("fldicyid").Value
                        End If
                    End If
                    rsset.Close()
                End If
                ' The row's settings queries are done; move to the next reservation object.
                rs.MoveNext()
            Loop
            rs.Close()
            vs.AutoSizeCols()
            vs.Redraw = True
        Catch ex As Exception
            ' Rows appended before an exception stay in vs.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            boAutoread = blnautoread
        End Try
    End Sub


    ''' <summary>
    ''' When LoadForReservation was called with autoread, this reads the new values from the devices
    ''' and saves them without user input.
    ''' </summary>
    Private Sub frmEnergyForReservation_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If boAutoread = True Then
            ' Lets pending window messages run, such as painting the form, before the device
            ' reads.
            Application.DoEvents()
            Try
                ReadICY(True, False, True)
                ' Called with defaults: SetICY is skipped and no calculation runs; on success
                ' DialogResult OK closes the form.
                Accept()
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try
        End If

    End Sub

    Private Sub frmEnergyForReservation_Move(sender As Object, e As System.EventArgs) Handles Me.Move
        ' Every move recenters the form on its parent, so it cannot be dragged elsewhere.
        Me.CenterToParent()
    End Sub

    Private Sub btCancel_Click(sender As Object, e As System.EventArgs) Handles btcancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Writes the typed or read readings as new tblenergydata rows; rows without a numeric new
    ''' value are left out.
    ''' </summary>
    Private Sub SaveValues(ByVal dbconn As Connection)
        ' Moves focus away from vs before its cells are read, so that a cell still being edited
        ' ends its edit first.
        ToolStrip1.Focus()
        Try

            Dim Rc As Integer = 0
            Dim value As String = ""
            For Rc = 1 To vs.Rows.Count - 1
                ' An empty or non-numeric new value skips the row, so it is neither saved nor
                ' counted.
                If IsNumeric(vs(Rc, "nd1")) Then
                    If value.Length > 0 Then value &= ","
                    ' The fallback date is written to column 6 by position, while the lines below
                    ' read the named column nd2.
                    If Not IsDate(vs(Rc, "nd2")) Then vs(Rc, 6) = Now.Date
                    value &= "(0" 'fldid
                    value &= "," & CType(vs(Rc, 0), clsLibrary.lstItem).GetID   'fldobjectid
                    value += "," & vs(Rc, 1) 'fldtype
                    ' Str always writes a period as decimal separator and puts a leading space
                    ' before positive numbers, which Trim removes: 1234.5 becomes "1234.5". Each
                    ' row then reads like (0,<object id>,<type>,1234.5,'<yyyy-MM-dd>',0).
                    value &= "," & Trim(Str(vs(Rc, "nd1")))   'fldvalue
                    value &= ",'" & Format(vs(Rc, "nd2"), "yyyy-MM-dd") & "'"  'flddate
                    value &= ",0)"  'fldinvoiceid
                End If
            Next
            If value.Length > 0 Then
                ' All rows go out in one multi-row insert; when no row qualifies, nothing is
                ' executed.
                value = "insert into tblenergydata (fldid,fldobjectid,fldtype,fldvalue,flddate,fldinvoiceid)values" & value & ";"
                dbconn.Execute(value)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' For every row with a numeric value in column 5, hands old and new readings to
    ''' Procedures.PutEnergyOnCalc, then calls AddExtraEnergyProduct once for the reservation.
    ''' </summary>
    Private Sub calculation(ByVal dbconn As Connection)
        Try
            ToolStrip1.Focus()
            Dim datum As Boolean = True
            ' The date flag passed to PutEnergyOnCalc is False only when the reservation had
            ' exactly one object.
            If Me.QTYobjects = 1 Then datum = False
            Dim Rc As Integer = 0
            For Rc = 1 To vs.Rows.Count - 1
                If IsNumeric(vs(Rc, 5)) Then
                    ' Columns 3 to 6 are read by position as old value, old date, new value and
                    ' new date; CSng and CDate throw when a cell cannot be converted, which ends
                    ' the loop through the Catch.
                    Procedures.PutEnergyOnCalc(dbconn, currentReservation, CType(vs(Rc, 1), clGlobal.enEnergy), CType(vs(Rc, 0), clsLibrary.lstItem).GetID, CSng(vs(Rc, 3)), CDate(vs(Rc, 4)), CSng(vs(Rc, 5)), CDate(vs(Rc, 6)), datum, False, CLng(clGlobal.ST2(clGlobal.S2.enEnergyRefundProduct)), True)
                End If
            Next
            Procedures.AddExtraEnergyProduct(dbconn, currentReservation)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btOK_Click(sender As Object, e As System.EventArgs) Handles btok.Click
        ToolStrip1.Focus()
        Accept(True)
    End Sub
    ''' <summary>
    ''' blnset pushes on/off and power through SetICY first; lCalculation runs calculation after
    ''' saving. DialogResult becomes OK only when no exception escapes, so after a failure the form
    ''' stays open.
    ''' </summary>
    Private Sub Accept(Optional ByVal blnset As Boolean = False, Optional ByVal lCalculation As Boolean = False)
        If blnset = True Then
            ' SetICY opens and closes its own connection before the one below is opened.
            If clGlobal.ST1(clGlobal.S1.enICY) Then SetICY()
        End If
        Try
            Dim dbconn As Connection = mysql.open("", "", "", "", True)
            SaveValues(dbconn)
            If lCalculation = True Then
                calculation(dbconn)
            End If
            mysql.Close(dbconn)
            ' Setting DialogResult closes the form when it is shown as a dialog.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Saves only: no SetICY, no calculation, and the form stays open.
    ''' </summary>
    Private Sub btSave_Click(sender As Object, e As System.EventArgs) Handles btSave.Click
        ToolStrip1.Focus()
        Try
            Dim dbconn As Connection = mysql.open("", "", "", "", True)
            SaveValues(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub SchermToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim pp As clPrintPreview = New clPrintPreview
        pp.PrintForm(Me, True)
    End Sub
    ''' <summary>
    ''' PrintFlex gets False here and True in btPreview_ButtonClick; that is the only difference
    ''' between the two calls.
    ''' </summary>
    Private Sub btPrint_Click(sender As System.Object, e As System.EventArgs) Handles btPrint.Click
        Dim pp As clPrintPreview = New clPrintPreview
        pp.PrintFlex(Me.vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text, False)
    End Sub
    Private Sub btPreview_ButtonClick(sender As Object, e As System.EventArgs) Handles btPreview.ButtonClick
        Dim pp As clPrintPreview = New clPrintPreview
        pp.PrintFlex(Me.vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, False)
    End Sub
    Private Sub frmEnergyForReservation_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        translate()
        ' When clGlobal.VIRTUAL is set, the preview button is hidden.
        If clGlobal.VIRTUAL = True Then btPreview.Visible = False
        ' The on/off and power columns and the read button are shown only when the ST1 enICY entry
        ' is set.
        vs.Cols("onoff").Visible = clGlobal.ST1(clGlobal.S1.enICY)
        vs.Cols("power").Visible = clGlobal.ST1(clGlobal.S1.enICY)
        ' Merging row 0 lets equal header captions of neighbouring columns, od1/od2 and nd1/nd2,
        ' display as one header.
        vs.Rows(0).AllowMerging = True
        btReadICY.Visible = clGlobal.ST1(clGlobal.S1.enICY)
    End Sub
    Private Sub translate()
        Try
            If clGlobal._ML = True Then
                ' Only when _ML is set are the captions replaced; the comments show the default
                ' texts.
                Me.Text = clGlobal._TL(736) '"Energie ingave voor reservering"
                btSave.ToolTipText = clGlobal._TL(737) '"Bewaren"
                btPrint.ToolTipText = clGlobal._TL(738) '"Afdrukken"
                btPreview.ToolTipText = clGlobal._TL(739) '"Afdrukvoorbeeld"
                vs.Cols("object").Caption = clGlobal._TL(740) '"Object"
                vs.Cols("type").Caption = clGlobal._TL(741) '"Type"
                vs.Cols("od1").Caption = clGlobal._TL(742) '"Oude waarde"
                ' od1 and od2 get the same caption, as do nd1 and nd2, so the merged header row
                ' shows each pair under one title.
                vs.Cols("od2").Caption = clGlobal._TL(742) '"Oude waarde"
                vs.Cols("nd1").Caption = clGlobal._TL(743) '"Nieuwe waarde"
                vs.Cols("nd2").Caption = clGlobal._TL(743) '"Nieuwe waarde"

                btok.Text = clGlobal._TL(744) '"OK"
                btcancel.Text = clGlobal._TL(745) '"Annuleren"
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub


    Private Sub btReadICY_Click(sender As System.Object, e As System.EventArgs) Handles btReadICY.Click
        ReadICY(True)
    End Sub
    ''' <summary>
    ''' Public entry that refreshes only status and power, never the meter value; with DoALLOFF the
    ''' on/off column is set to False for every device row instead of being read.
    ''' </summary>
    Public Sub ReadICYStatus(Optional ByVal DoALLOFF As Boolean = False)
        ReadICY(False, DoALLOFF)
    End Sub
    ''' <summary>
    ''' IncludeValue also copies the device value into nd1 with today's date; ChangeGridValue False
    ''' leaves the on/off column untouched. Power is always refreshed.
    ''' </summary>
    Private Sub ReadICY(Optional ByVal IncludeValue As Boolean = True, Optional ByVal DoALLOFF As Boolean = False, Optional ByVal ChangeGridValue As Boolean = True)
        If clGlobal.ST1(clGlobal.S1.enICY) = False Then
            MessageBox.Show("Geen I.C.Y. server gedetecteerd!", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim icp As icy = New icy
        Dim Rc As Integer = 0
        For Rc = 1 To vs.Rows.Count - 1
            ' Only rows with a positive fldicyid are linked to a device; other rows are skipped.
            If vs(Rc, "fldicyid") > 0 Then
                Dim currentdevice As clsLibrary.Campere = New clsLibrary.Campere
                currentdevice = icp.GetDevice(CLng(vs(Rc, "fldicyid")))
                ' Any error for one row is discarded, so the remaining rows are still read.
                Try
                    If ChangeGridValue Then
                        If DoALLOFF = False Then
                            vs(Rc, "onoff") = currentdevice.GetOnOff()
                        Else
                            vs(Rc, "onoff") = False
                        End If
                    End If
                    vs(Rc, "power") = currentdevice.getPower()
                    If IncludeValue Then
                        vs(Rc, "nd1") = currentdevice.getValue()
                        vs(Rc, "nd2") = Now.Date
                    End If
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sends each row's on/off and power to its device and stores the same state in
    ''' tblenergysettings, keyed by fldicyid.
    ''' </summary>
    Public Sub SetICY()
        If clGlobal.ST1(clGlobal.S1.enICY) = False Then
            MessageBox.Show("Geen I.C.Y. server gedetecteerd!", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim dbconn As Connection = mysql.open("", "", "", "", True)
        Dim icp As icy = New icy
        Dim Rc As Integer = 0
        Dim sql As String
        For Rc = 1 To vs.Rows.Count - 1
            If vs(Rc, "fldicyid") > 0 Then
                Try
                    icp.setdevice(CLng(vs(Rc, "fldicyid")), CBool(vs(Rc, "onoff")), CDec(vs(Rc, "power")))
                    ' The status is written as 1 or 0, and Str keeps a period as decimal separator
                    ' for power.
                    sql = "update tblenergysettings set fldicycurstatus = " & IIf(CBool(vs(Rc, "onoff")) = True, "1", "0") & ",fldicycurpower = " & Trim(Str(vs(Rc, "power"))) & " where fldicyid = " & vs(Rc, "fldicyid") & ";"
                    dbconn.Execute(sql)
                Catch ex As Exception
                    ' A failure is reported for that row only; the loop continues with the next
                    ' device.
                    mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
                Finally

                End Try
            End If
        Next
        mysql.Close(dbconn)
    End Sub

    ''' <summary>
    ''' Enter does the same as the OK button: push device state, then save.
    ''' </summary>
    Private Sub frmEnergyForReservation_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            Accept(True)
        End If
    End Sub

    ''' <summary>
    ''' The only path that passes lCalculation True, so it is the only one that runs calculation.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        ToolStrip1.Focus()
        Accept(True, True)

    End Sub

    ''' <summary>
    ''' After a row's on/off cell is switched on, the user may choose to read the current device
    ''' values at once.
    ''' </summary>
    Private Sub vs_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterEdit
        If vs.Cols(e.Col).Name = "onoff" Then
            If vs(e.Row, e.Col) = True Then
                If MessageBox.Show("Energie stand up to date zetten", "VRAAG", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                    ' ChangeGridValue False keeps the just-edited on/off cell as the user set it
                    ' while power and the new value are read.
                    ReadICY(True, False, False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' For every row with a nonzero beflexid, posts account, password, cmd and the id to
    ''' My.Settings.valvadexurl and fills nd1 and nd2 from the JSON reply.
    ''' </summary>
    Private Sub btReadValvaDex_Click(sender As System.Object, e As System.EventArgs) Handles btReadValvaDex.Click
        For Rc As Integer = 1 To vs.Rows.Count - 1
            Dim beflexid As Integer = CInt(vs(Rc, "beflexid"))
            If beflexid Then
                ' Without both account and password, the warning appears once for each row that
                ' has a beflexid.
                If clGlobal.ST3(clGlobal.S3.enValvaDexAccount).Length > 0 And clGlobal.ST3(clGlobal.S3.enValvaDexPwd).Length > 0 Then
                    Dim http As Chilkat.Http
                    http = New Chilkat.Http()
                    Dim success As Boolean = False
                    success = http.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
                    If success Then
                        Dim req As New Chilkat.HttpRequest()
                        req.AddParam("account", clGlobal.ST3(clGlobal.S3.enValvaDexAccount))
                        req.AddParam("pwd", clGlobal.ST3(clGlobal.S3.enValvaDexPwd))
                        req.AddParam("cmd", "device")
                        req.AddParam("value", CType(beflexid, String))
                        Dim resp As Chilkat.HttpResponse = http.PostUrlEncoded(My.Settings.valvadexurl, req)
                        ' A missing response logs Chilkat's LastErrorText, closes the form and
                        ' stops the loop; rows not yet handled keep their values.
                        If resp Is Nothing Then
                            mysql.Errorhandler(http.LastErrorText, "", False, "", 0, False, False)
                            MessageBox.Show("Error connection to ValvaDex System", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Me.Close()
                            Exit For
                        Else
                            Dim respString As String = resp.BodyStr
                            Dim json As Chilkat.JsonObject
                            json = New Chilkat.JsonObject
                            success = json.Load(respString)
                            ' Only a reply whose result is "valid" and whose type is "me" or "mw"
                            ' changes the row; anything else leaves it as it was.
                            If json.StringOf("result") = "valid" Then
                                Dim stype As Object = json.StringOf("type")

                                If stype = "me" Or stype = "mw" Then
                                    Dim decreaseValue As Integer = CInt(json.StringOf("decreaseforprice"))
                                    ' The pulse count is divided by decreaseforprice: c_tillpulse
                                    ' 250000 with decreaseforprice 1000 gives 250. A non-numeric
                                    ' c_tillpulse gives 0 through get_Value.
                                    Dim power As Decimal = CDec(Me.get_Value(json.StringOf("c_tillpulse"))) / decreaseValue
                                    Dim jdate As Date = get_Date(CStr(json.StringOf("c_tilldate")))
                                    vs(Rc, "nd1") = power
                                    ' Only the date part is stored; get_Date falls back to the
                                    ' current moment when c_tilldate is not a date.
                                    vs(Rc, "nd2") = jdate.Date
                                End If
                            End If
                        End If
                    End If
                Else
                    MessageBox.Show("Geen ValvaDex.net account gegevens gekend!", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns 0 for any text IsNumeric rejects, otherwise its Decimal value.
    ''' </summary>
    Private Function get_Value(t As String) As Decimal
        Dim value = 0D
        If IsNumeric(t) Then value = CDec(t)
        Return value
    End Function
    ''' <summary>
    ''' Returns the current date and time when IsDate rejects the text; otherwise the value from
    ''' DateTime.Parse.
    ''' </summary>
    Private Function get_Date(t As String) As Date
        Dim value = Now
        If IsDate(t) Then value = DateTime.Parse(t)
        Return value
    End Function

End Class
