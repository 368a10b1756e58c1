' Copies one customer, the whole product catalogue and a reservation's invoice from the source
' connection Cnn into a second database chosen by a setting string, then shows a payment dialog
' and can print the invoice there. The constructor stores the target's connection fields and the
' caller's product grid. ExportInvoice then runs the stages in a fixed order: customer, products,
' invoice header, invoice lines or an advance line, open payments, dialog, printing. Products must
' reach the target before the lines, because AddInvoiceDetail looks up article number, account and
' TVA there. The customer, product and invoice stages each catch their own errors through
' cm.CreateWarning, so the export goes on after one fails.
Imports Chilkat
Imports System.Text.RegularExpressions
Imports JalveRix.clGlobal
Imports System.Web.Script.Serialization
Imports JalveRix.clsLibrary

Public Class exInvoice

    ''' <summary>
    ''' Opens and closes the connections and receives the error reports of every method below.
    ''' </summary>
    Private mysql As New JalveRix.clMySQL
    ''' <summary>
    ''' The four target connection fields are set once by the constructor. PrintInvoice also uses
    ''' host and database to name its cache folder and its registry key.
    ''' </summary>
    Private exHost As String = ""
    Private exDatabase As String = ""
    Private exUID As String = ""
    Private exPWD As String = ""
    ''' <summary>
    ''' The caller's grid, read and changed in place. Rows 1 to Rows.Count - 2 are invoice lines and
    ''' each row's UserData holds its calcType. Column 1 holds a product id, column 3 the text, and
    ''' columns 4 to 7 the numbers AddInvoiceDetail reads. Rows added or removed here are still
    ''' there for the caller after ExportInvoice returns.
    ''' </summary>
    Private products As C1.Win.C1FlexGrid.C1FlexGrid
    Private cCustomerid As Long = 0
    Private cReservationid As Long = 0
    ''' <summary>
    ''' Chooses which translated product description the advance line uses. A language outside the
    ''' four cases falls back to flddescription.
    ''' </summary>
    Private Language As JalveRix.clGlobal.Languages = 0
    Private cm As New JalveRix.clCommon

    ''' <summary>
    ''' ST3(115) holds entries separated by '|', and lExportTO picks one of them (1 by default).
    ''' Parts 1 to 4 of that entry, split on ';', become host, database, user and password; part 0
    ''' is not used here. Example: an entry "a;h;d;u;p" gives exHost "h" and exPWD "p". An entry
    ''' with fewer than five parts, or an lExportTO past the last entry, makes the constructor
    ''' throw. No connection is opened until ExportInvoice runs.
    ''' </summary>
    Public Sub New(ByVal lCustomerid As Long, ByVal lReservationid As Long, ByVal lLanguage As JalveRix.clGlobal.Languages, ByVal lVS As C1.Win.C1FlexGrid.C1FlexGrid, Optional ByVal lExportTO As Byte = 1)
        Dim lExportLines As String()
        Dim lstrconn As String()
        products = lVS
        cCustomerid = lCustomerid
        cReservationid = lReservationid
        Language = lLanguage
        lExportLines = Split(ST3(115), "|")
        lstrconn = Split(lExportLines(lExportTO), ";")
        exHost = lstrconn(1)
        exDatabase = lstrconn(2)
        exUID = lstrconn(3)
        exPWD = lstrconn(4)
    End Sub

    ''' <summary>
    ''' Returns the new invoice id from the target database, or 0 when creating the invoice failed.
    ''' With lAdvance False the grid lines become the invoice lines. With True the user is asked for
    ''' an amount, a single advance line is written instead, and two rows that offset it are added
    ''' to the grid.
    ''' </summary>
    Public Function ExportInvoice(Optional ByVal lAdvance As Boolean = False) As Long
        Dim lExportInvoice As Long = 0
        Dim field As String = ""
        Dim Cnn As ADODB.Connection
        Dim CnnNew As ADODB.Connection
        ' Both connections are opened before the Try, so a failure to open either one reaches the
        ' caller as an exception instead of a warning. All source reads go through Cnn, and CnnNew
        ' receives the copied rows.
        Cnn = mysql.open("", "", "", "")
        CnnNew = mysql.open(exHost, exDatabase, exUID, exPWD)
        Dim rs As New ADODB.Recordset
        Try

            Dim count As Integer
            Dim invoiceid As Long
            count = 0

            'customer exporteren

            Try
                ' "replace into" overwrites a target row that has the same key instead of failing,
                ' so the same customer can be exported again. The 32 values built below must
                ' follow this column list in the same order.
                field = "replace into tblcustomerids (fldcustomerid,fldtypecustomer,fldcreatedate,flduserid,fldsociety,fldmailing,fldemailimported,fldlanguage,fldcountry,fldtva,flddeleted,fldrefused,fldreclame,fldphone1,fldphone2,fldfax1,fldfax2,fldmobile1,fldmobile2,fldemail1,fldemail2,fldemail3,fldcarid1,fldcarid2,fldcarid3,fldupdate,fldextra1,fldextra2,fldtitle,fldhourprice,fldexpertid,fldcolor)values("
                rs.Open("select * from tblcustomerids where fldcustomerid = " & cCustomerid & ";", Cnn, 0, 1)
                ' When no source row matches, the statement keeps only its column list. The
                ' Execute below then raises an error, the Catch reports it, and the contact step
                ' after it is skipped as well.
                If Not rs.EOF Then
                    ' Numeric columns go through CLng and Str, so a null in any of them throws
                    ' here and ends the customer step.
                    field &= Trim(Str(CLng(rs.Fields("fldcustomerid").Value)))
                    field &= "," & Trim(Str(CLng(rs.Fields("fldtypecustomer").Value)))
                    field &= ",'" & Format(rs.Fields("fldcreatedate").Value, "yyy-MM-dd HH:mm:ss") & "'"
                    ' flduserid is always written as 1, and fldreclame further down as 0, whatever
                    ' the source holds.
                    field &= "," & "1"
                    field &= "," & Trim(Str(CLng(rs.Fields("fldsociety").Value)))


                    field += ",'" & rs.Fields("fldmailing").Value & "'"
                    field += ",'" & rs.Fields("fldemailimported").Value & "'"
                    field += ",'" & rs.Fields("fldlanguage").Value & "'"
                    field &= "," & Trim(Str(CLng(rs.Fields("fldcountry").Value)))
                    field += ",'" & rs.Fields("fldtva").Value & "'"
                    field += ",'" & rs.Fields("flddeleted").Value & "'"
                    field += ",'" & rs.Fields("fldrefused").Value & "'"
                    field &= "," & "0"
                    ' Backslashes are doubled before quotes get their backslash; in the other
                    ' order the backslash just added would be doubled too. Example: it's a\b
                    ' becomes it\'s a\\b inside the quotes. CStr throws on a null column, so every
                    ' column escaped this way must hold a value.
                    field += ",'" & CStr(rs.Fields("fldphone1").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs.Fields("fldphone2").Value).Replace("\", "\\").Replace("'", "\'") & "'"

                    field += ",'" & CStr(rs.Fields("fldfax1").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs.Fields("fldfax2").Value).Replace("\", "\\").Replace("'", "\'") & "'"

                    field += ",'" & CStr(rs.Fields("fldmobile1").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs.Fields("fldmobile2").Value).Replace("\", "\\").Replace("'", "\'") & "'"

                    field += ",'" & CStr(rs.Fields("fldemail1").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs.Fields("fldemail2").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs.Fields("fldemail3").Value).Replace("\", "\\").Replace("'", "\'") & "'"

                    ' Car ids are also stripped of hyphens, spaces and dots after escaping, so
                    ' "1-AB C.23" is stored as "1ABC23".
                    field += ",'" & CStr(rs.Fields("fldcarid1").Value).Replace("\", "\\").Replace("'", "\'").Replace("-", "").Replace(" ", "").Replace(".", "") & "'"
                    field += ",'" & CStr(rs.Fields("fldcarid2").Value).Replace("\", "\\").Replace("'", "\'").Replace("-", "").Replace(" ", "").Replace(".", "") & "'"
                    field += ",'" & CStr(rs.Fields("fldcarid3").Value).Replace("\", "\\").Replace("'", "\'").Replace("-", "").Replace(" ", "").Replace(".", "") & "'"

                    ' fldupdate takes the target server's current time, not a value from the
                    ' source row.
                    field += ",now()"

                    field += ",'" & CStr(rs.Fields("fldextra1").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs.Fields("fldextra2").Value).Replace("\", "\\").Replace("'", "\'") & "'"

                    field += ",'" & CStr(rs.Fields("fldtitle").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    ' Str always writes a dot as decimal separator, whatever the regional
                    ' settings. It puts a space before non-negative numbers, hence the Trim: 12.5
                    ' gives " 12.5" and then "12.5".
                    field &= "," & Trim(Str(CDbl(rs.Fields("fldhourprice").Value)))
                    field &= "," & Trim(Str(CLng(rs.Fields("fldexpertid").Value)))
                    ' Unlike the other numbers, fldcolor is written inside quotes.
                    field += ",'" & Trim(Str(CLng(rs.Fields("fldcolor").Value))) & "'"

                    field &= ");"
                End If
                ' rs is closed before the statement runs, and a fresh recordset is made for each
                ' later query.
                rs.Close()
                CnnNew.Execute(field)

                ' Only the contact with fldindex 0 is copied; any other contacts of the customer
                ' stay behind. The 21 values below follow this column order.
                field = "replace into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1,fldfirstname2,fldadress,fldzipcode,fldcity,fldstate,fldnation,fldbirthdate,fldbirthplace,fldidcard,fldidgiveby,fldsex,fldprofession,fldidtitle,fldnationalnumber,fldchipid,fldidvalidtill,fldcivilstatus)values("
                rs = New ADODB.Recordset
                rs.Open("select * from tblcustomercontacts where fldcustomerid = " & cCustomerid & " and fldindex = 0;", Cnn, 0, 1)
                If Not rs.EOF Then
                    field += Trim(Str(CLng(rs("fldcustomerid").Value)))
                    field += "," & Trim(Str(CLng(rs("fldindex").Value)))

                    field += ",'" & CStr(rs("fldname").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldfirstname1").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldfirstname2").Value).Replace("\", "\\").Replace("'", "\'") & "'"

                    field += ",'" & CStr(rs("fldadress").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldzipcode").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldcity").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldstate").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += "," & Trim(Str(CInt(rs("fldnation").Value)))

                    ' A null birth date becomes SQL null instead of a quoted date. The other text
                    ' columns have no such check and need a value for CStr.
                    If Not IsDBNull(rs("fldbirthdate").Value) Then
                        field += ",'" & Format(rs("fldbirthdate").Value, "yyyy-MM-dd") & "'"
                    Else
                        field += ",null"
                    End If

                    field += ",'" & CStr(rs("fldbirthplace").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldidcard").Value).Replace("\", "\\").Replace("'", "\'") & "'"

                    field += ",'" & CStr(rs("fldidgiveby").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & rs("fldsex").Value & "'"
                    field += ",'" & CStr(rs("fldprofession").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldidtitle").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldnationalnumber").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldchipid").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldidvalidtill").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldcivilstatus").Value).Replace("\", "\\").Replace("'", "\'") & "'"

                    field += ");"
                End If
                rs.Close()
                CnnNew.Execute(field)
            Catch ex As Exception
                ' The warning does not stop the export; the product stage runs next.
                cm.CreateWarning("Export van de klant" & vbNewLine & ex.Message, 0, 0, Nothing)
            End Try

            ' Every row of tblproducts is copied as one multi-row "replace into", not only the
            ' products used on this invoice. The invoice lines written later take article number,
            ' account and TVA from this target copy, so this stage has to come first.
            Try
                field = ""
                rs = New ADODB.Recordset
                rs.Open("select * from tblproducts;", Cnn, 0, 3)
                While rs.EOF = False
                    ' A comma goes before every tuple except the first, giving "(...),(...)".
                    If field.Length > 0 Then
                        field += ","
                    End If
                    field += "("
                    ' Without Trim, Str leaves a leading space here, which is harmless between SQL
                    ' tokens.
                    field += Str(CLng(rs("fldproductid").Value))
                    field += ",'" & CStr(rs("fldarticlenr").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += "," & Str(CLng(rs("fldaccount").Value))
                    field += ",'" & CStr(rs("flddescription").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += "," & Str(CDbl(rs("flddefaultprice").Value))
                    field += "," & Str(CInt(rs("fldtva").Value))
                    field += ",'" & rs("fldreservation").Value & "'"
                    field += "," & Str(CInt(rs("fldproductgroup").Value))
                    field += ",'" & rs("flddeleted").Value & "'"
                    field += ",'" & rs("flddiscount").Value & "'"
                    field += ",'" & rs("fldinsurrance").Value & "'"
                    field += ",'" & CStr(rs("fldshortname").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldgroup").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & rs("fldextra").Value & "'"
                    field += ",'" & rs("fldobj").Value & "'"
                    ' Three columns may be null here. The two descriptions then become an empty
                    ' string and fldspecialproduct becomes SQL null. The other columns must hold
                    ' values.
                    If Not IsDBNull(rs("fldgroupdescription").Value) Then
                        field += ",'" & CStr(rs("fldgroupdescription").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    Else
                        field += ",''"
                    End If
                    If Not IsDBNull(rs("fldmaildescription").Value) Then
                        field += ",'" & CStr(rs("fldmaildescription").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    Else
                        field += ",''"
                    End If
                    If Not IsDBNull(rs("fldspecialproduct").Value) Then
                        field += "," & Str(CLng(rs("fldspecialproduct").Value))
                    Else
                        field += ",null"
                    End If

                    field += ",'" & rs("fldsales").Value & "'"

                    field += ",'" & CStr(rs("flddescnl").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("flddescfr").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("flddescen").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("flddescdu").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += "," & Str(CLng(rs("fldqtyextra").Value))
                    field += "," & Str(CLng(rs("fldtype").Value))
                    ' fldupdate takes the target server's time for every product in the batch.
                    field += ",now()"
                    field += ")"
                    rs.MoveNext()
                End While
                rs.Close()
                ' An empty product table writes nothing. Otherwise the 26 column names below must
                ' stay in the same order as the 26 values built in the loop.
                If field.Length > 0 Then
                    field = "replace into tblproducts (fldproductid,fldarticlenr,fldaccount,flddescription,flddefaultprice,fldtva,fldreservation,fldproductgroup,flddeleted,flddiscount,fldinsurrance,fldshortname,fldgroup,fldextra,fldobj,fldgroupdescription,fldmaildescription,fldspecialproduct,fldsales,flddescnl,flddescfr,flddescen,flddescdu,fldqtyextra,fldtype,fldupdate)values" & field & ";"
                    CnnNew.Execute(field)
                End If

                field = ""
                rs = New ADODB.Recordset
                ' Analytical rows are copied the same way, all in one statement with 8 values per
                ' tuple. They share the product stage's Catch, so an error while copying the
                ' products skips them too.
                rs.Open("select * from tblproductsanalytical;", Cnn, 0, 3)
                While rs.EOF = False
                    If field.Length > 0 Then
                        field += ","
                    End If
                    field += "("
                    field += Str(CLng(rs("fldproductid").Value))
                    field += ",'" & CStr(rs("fldkey1").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldkey2").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldkey3").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldkey4").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += ",'" & CStr(rs("fldkey5").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                    field += "," & Str(CLng(rs("fldpercent").Value))
                    field += "," & Str(CDbl(rs("fldnumeric").Value))
                    field += ")"
                    rs.MoveNext()
                End While
                rs.Close()
                If field.Length > 0 Then
                    field = "replace into tblproductsanalytical (fldproductid,fldkey1,fldkey2,fldkey3,fldkey4,fldkey5,fldpercent,fldnumeric)values" & field & ";"
                    CnnNew.Execute(field)
                End If
            Catch ex As Exception
                cm.CreateWarning("exporteren producten" & vbNewLine & ex.Message, 0, 0, Nothing)
            End Try


            ' Reset so that a failure inside CreateNewInvoice leaves 0, which the function then
            ' returns.
            invoiceid = 0
            Try
                Dim clcm As New JalveRix.clCommon

                ' The invoice header is created in the target. It gets the reservation's "year,
                ' number" text and its "begin <-> end (objects)" text, both read from the source
                ' by the helpers below.
                invoiceid = clcm.CreateNewInvoice(CnnNew, cCustomerid, cReservationid, getReservationDescription(Cnn, cReservationid), getReservationdata(Cnn, cReservationid), 0)
                If Not lAdvance Then
                    ' Normal export: the grid lines become invoice lines. Afterwards, only when
                    ' the lines were written, every row except TVA rows is removed from the grid.
                    ' The loop runs from the bottom up so that a removal does not shift rows it
                    ' has still to visit. Row 0 and the last row are left alone, the same bounds
                    ' AddInvoiceDetail uses.
                    If AddInvoiceDetail(CnnNew, invoiceid) Then
                        Dim row As Integer
                        row = products.Rows.Count - 2
                        While row >= 1
                            If products.Rows(row).UserData <> calcType.enAll Then
                                products.Rows.Remove(row)
                            End If
                            row -= 1
                        End While
                    End If
                Else
                    ' lPayed stays 0 when the input is not numeric, which includes an empty or
                    ' cancelled prompt. The advance line is then still written with price 0.
                    Dim lPayed As Double = 0

                    Dim lPayedStr As String = ""
                    lPayedStr = InputBox(IIf(_ML, _TL(646), "voorschot"), _
                                            IIf(_ML, _TL(647), "Geef voorschot"), _
                                            lPayedStr)
                    If IsNumeric(lPayedStr) Then
                        lPayed = CDbl(lPayedStr)
                    End If
                    ' These defaults are used when the advance product is not found: empty article
                    ' number and description, account 700000 and TVA 0.
                    Dim lArticlenr As String = ""
                    Dim lDescription As String = ""
                    Dim lAccount As String = CStr(700000)
                    Dim lTVA As Byte = 0
                    Dim lRes As New ADODB.Recordset

                    ' The advance product's id comes from ST2(133). The same id is written into
                    ' fldproductid and into grid column 1 below.
                    lRes.Open("select fldtva,fldaccount,fldarticlenr,flddescription,flddescnl,flddescfr,flddescen,flddescdu from tblproducts where fldproductid = " & ST2(133) & ";", Cnn, 0, 1)
                    If Not lRes.EOF Then
                        lArticlenr = lRes("fldarticlenr").Value
                        lAccount = lRes("fldaccount").Value
                        ' The description is the product text in the chosen language, a space, and
                        ' the reservation text, e.g. "<product text> <year>, <number>".
                        Select Case Language
                            Case Languages.Dutch
                                lDescription = lRes("flddescnl").Value & " " & getReservationDescription(Cnn, cReservationid)
                            Case Languages.French
                                lDescription = lRes("flddescfr").Value & " " & getReservationDescription(Cnn, cReservationid)
                            Case Languages.English
                                lDescription = lRes("flddescen").Value & " " & getReservationDescription(Cnn, cReservationid)
                            Case Languages.German
                                lDescription = lRes("flddescdu").Value & " " & getReservationDescription(Cnn, cReservationid)
                            Case Else
                                lDescription = lRes("flddescription").Value & " " & getReservationDescription(Cnn, cReservationid)
                        End Select
                        ' lTVA is a Byte, so the product's fldtva must fit between 0 and 255.
                        lTVA = lRes("fldtva").Value
                    End If
                    lRes.Close()

                    ' Writes one line with sequence 1, fldcomment 0, quantity 1 and nights 1, so
                    ' its amount equals the entered advance. The values follow the column order:
                    ' invoice, sequence, comment, article, account, description, price, TVA, qty,
                    ' nights, product. lAccount is written without quotes, so it must be numeric
                    ' text.
                    field = "insert into tblinvoicedetail (fldinvoiceid,fldsequence,fldcomment,fldarticlenr,fldaccount,flddescription,fldprice,fldtva,fldqty,fldnights,fldproductid)values"
                    field += "(" & invoiceid
                    field += ",1"
                    field += "," & 0
                    field += ",'" & lArticlenr.Replace("\", "\\").Replace("'", "\'") & "'"
                    field += "," & lAccount
                    field += ",'" & lDescription.Replace("\", "\\").Replace("'", "\'") & "'"
                    ' The advance goes through Str, so 250.5 is written as "250.5" on every
                    ' regional setting.
                    field += "," & Trim(Str(lPayed))
                    field += "," & lTVA
                    field += "," & 1
                    field += "," & 1
                    field += "," & ST2(133)
                    field += ");"
                    CnnNew.Execute(field)

                    ' Adds two rows to the caller's grid: an empty comment row and a manual row
                    ' that cancels the advance. Example: an advance of 200 gives column 4 "1",
                    ' column 5 "-1", price 200 and total -200. AddInvoiceDetail writes column 4 to
                    ' fldnights and column 5 to fldqty, so that row would be written as 1 × -1 ×
                    ' 200 = -200.
                    With products
                        .Redraw = False
                        .AllowAddNew = False

                        ' After Count grows by two, the new rows sit at Count - 2 and Count - 1. A
                        ' grid of 5 rows becomes 7, and rows 5 and 6 are filled.
                        .Rows.Count += 2

                        Dim nSeq As Integer
                        nSeq = .Rows.Count - 2

                        .SetData(nSeq, 1, "0")
                        .SetData(nSeq, 3, "")
                        ' The comment row gets product id "0" because AddInvoiceDetail converts
                        ' column 1 of every row to a number.
                        .Rows(nSeq).UserData = calcType.enComment
                        nSeq = .Rows.Count - 1
                        .SetData(nSeq, 1, ST2(133))
                        ' The visible text adds the invoice description read from the target and "
                        ' - export" in brackets.
                        .SetData(nSeq, 3, lDescription & " (" & clcm.GetInvoiceDescription(CnnNew, invoiceid) & " - export)")
                        .SetData(nSeq, 4, "1")
                        .SetData(nSeq, 5, "-1")
                        .SetData(nSeq, 6, lPayed)
                        .SetData(nSeq, 7, lPayed * -1)
                        .Rows(nSeq).UserData = calcType.enManual

                        .AllowAddNew = True
                        .Redraw = True
                    End With

                End If

                ' Set as soon as the invoice stage succeeds, so an error later in the payment
                ' transfer still returns this id through the outer Catch.
                lExportInvoice = invoiceid
            Catch ex As Exception
                cm.CreateWarning("export factuur" & vbLf & ex.Message, 0, 0, Nothing)
            End Try

            ' Open payments are booking rows with fldinvoiceid 0 for this customer and
            ' reservation. Each one is copied onto the exported invoice, marked "(import)". A
            ' mirror row with the negated sum is written back to the booking database, marked
            ' "(export)" and carrying the new invoice id. Example: an open 150 becomes +150 on the
            ' exported invoice and -150 in the booking database, so the reservation's payments
            ' there sum to 0 while the original row stays, now with the new invoice id.
            rs = New ADODB.Recordset
            ' Reads only the payments of this customer and reservation that have no invoice yet
            ' (fldinvoiceid 0).
            rs.Open("select * from tblinvoicepayment where fldinvoiceid = 0 and fldcustomerid = " & cCustomerid & " and fldreservationid = " & cReservationid & ";", Cnn, 0, 1)
            While Not rs.EOF
                Dim lSQL As String
                lSQL = "insert into tblinvoicepayment "
                lSQL += "(fldid,fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid,fldexport)"
                lSQL += "values"
                ' Both inserts set flduserid 1, fldterminal 1 and fldexport 0 and keep the source
                ' method and time. They append a new line with "(import)" or "(export)" to the
                ' info text. The sum goes through Str, so decimals use a dot.
                lSQL += "(0" & "," & invoiceid & "," & Str(rs("fldsum").Value) & ",'" & rs("fldinfo").Value.ToString.Replace("\", "\\").Replace("'", "\'") & vbNewLine & "(import)'," & rs("fldmethod").Value & ",'" & Format(rs("flddatetime").Value, "yyyy-MM-dd HH:mm:ss") & "',1,1," & cCustomerid & "," & cReservationid & ",0);"
                CnnNew.Execute(lSQL)
                lSQL = "insert into tblinvoicepayment "
                lSQL += "(fldid,fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid,fldexport)"
                lSQL += "values"
                lSQL += "(0" & "," & invoiceid & "," & Str(rs("fldsum").Value * -1) & ",'" & rs("fldinfo").Value.ToString.Replace("\", "\\").Replace("'", "\'") & vbNewLine & "(export)'," & rs("fldmethod").Value & ",'" & Format(rs("flddatetime").Value, "yyyy-MM-dd HH:mm:ss") & "',1,1," & cCustomerid & "," & cReservationid & ",0);"
                ' This insert goes to Cnn, not CnnNew. When the invoice was created, the mirror
                ' row and the original row carry a non-zero invoice id, so a later export does not
                ' see them as open.
                Cnn.Execute(lSQL)
                JalveRix.RunSql(Cnn, "update tblinvoicepayment set fldinvoiceid = ? where fldid = ?;", invoiceid, rs("fldid").Value)
                rs.MoveNext()
            End While

            ' Both connections are closed before the dialog opens. The dialog gets the target's
            ' connection fields, not an open connection.
            mysql.Close(Cnn)
            mysql.Close(CnnNew)

            ' ShowDialog is modal, so the print question only appears once the payment dialog is
            ' closed.
            Dim lPayment As New frmPayment
            lPayment.Init(exHost, exDatabase, exUID, exPWD, invoiceid)
            lPayment.ShowDialog()
            ' The connections were closed above, so a fresh one to the target is opened for
            ' printing and closed again afterwards.
            If MsgBox(IIf(_ML, _TL(648), "Factuur printen?"), vbQuestion + vbYesNo, IIf(_ML, _TL(649), "Vraag")) = vbYes Then
                CnnNew = mysql.open(exHost, exDatabase, exUID, exPWD)
                PrintInvoice(CnnNew, invoiceid)
                mysql.Close(CnnNew)
            End If

            lExportInvoice = invoiceid

        Catch ex As Exception
            ' Any error outside the three inner stages lands here. It is logged and shown, and the
            ' function returns whatever lExportInvoice held at that moment.
            mysql.Errorhandler(ex.Message, ex.ToString)
            cm.CreateWarning(ex.Message, 0, 0, Nothing)
        Finally
        End Try
        Return lExportInvoice
    End Function

    ''' <summary>
    ''' Returns "fldyear, fldresnr" of the reservation, e.g. "7, 12" for year 7 and number 12. It
    ''' returns an empty string when the reservation is missing or the query fails; errors are only
    ''' logged.
    ''' </summary>
    Private Function getReservationDescription(ByVal dbconn As ADODB.Connection, ByVal lReservationid As Long) As String
        getReservationDescription = ""
        Try
            Dim rs As New ADODB.Recordset
            rs.Open(" SELECT fldyear,fldresnr from tblreservation where fldreservationid = " & lReservationid & ";", dbconn, 0, 1)
            If Not rs.EOF Then
                getReservationDescription = rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value
            End If
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Returns "begin &lt;-&gt; end  (objects)", with the two dates as the recordset turns them
    ''' into text and the objects text from GetReservationObjects. It returns an empty string when
    ''' the reservation is missing or an error occurs.
    ''' </summary>
    Private Function getReservationdata(ByVal dbconn As ADODB.Connection, ByVal lreservationid As Long) As String
        getReservationdata = ""
        Try
            Dim rs As New ADODB.Recordset
            rs.Open(" select fldbegindate,fldenddate from tblreservation where fldreservationid = " & lreservationid & ";", dbconn, 0, 3)
            If Not rs.EOF Then
                getReservationdata = rs("fldbegindate").Value & " <-> " & rs("fldenddate").Value
                Dim lCommon As New JalveRix.clCommon
                getReservationdata &= "  (" & lCommon.GetReservationObjects(dbconn, lreservationid) & ")"
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Writes the grid rows from 1 to Rows.Count - 2 as lines of the invoice. With lOverwrite, the
    ''' existing lines are deleted only after the new list is built, so an error while reading the
    ''' grid leaves them untouched. An empty list still deletes them. Without lOverwrite, the new
    ''' lines follow the highest sequence already there. Returns False when an error stopped the
    ''' lines from being written.
    ''' </summary>
    Private Function AddInvoiceDetail(ByVal dbconn As ADODB.Connection, ByVal linvoiceid As Long, Optional ByVal lOverwrite As Boolean = True) As Boolean
        Dim sql As String = ""
        Try

            Dim rinv As ADODB.Recordset
            Dim lnextsequence As Integer = 0

            ' In append mode the new sequences start after the highest existing one. On an invoice
            ' with no lines MAX gives null, and the offset stays 0.
            If Not lOverwrite Then
                rinv = New ADODB.Recordset
                sql = " SELECT MAX(fldsequence) from tblinvoicedetail where fldinvoiceid = " & linvoiceid & ";"
                rinv.Open(sql, dbconn, 0, 1)
                If Not IsDBNull(rinv.Fields(0).Value) Then
                    lnextsequence = rinv.Fields(0).Value
                End If

            End If

            Dim ok As Boolean
            Dim sqlDetail As String = ""

            Dim sequence As Integer
            sequence = 0

            With products
                Dim row As Integer
                ' Sequence numbers come from the grid row number plus the offset, not from a
                ' counter, so skipped rows leave gaps. Example: with an offset of 4, rows 1 to 3
                ' give sequences 5, 6 and 7. If row 2 totals 0 it is dropped and the sequences are
                ' 5 and 7.
                For row = 1 To (.Rows.Count - 2)
                    If .Rows(row).UserData <> calcType.enAll Then

                        ' The conversion runs before the comment check, so column 1 must convert
                        ' to a number on every row, comment rows included.
                        Dim lproductid As Long = .GetData(row, 1)

                        If .Rows(row).UserData = calcType.enComment Then

                            If sqlDetail.Length > 0 Then
                                sqlDetail += ","
                            End If
                            ' Comment rows are always written, even with empty text. They get
                            ' fldcomment 1, no article, account 700000, the displayed text of
                            ' column 3 as description, and zeros for price, TVA, quantity, nights
                            ' and product.
                            sqlDetail += "(" & linvoiceid & "," & row + lnextsequence
                            Dim lComment As String = .GetDataDisplay(row, 3)
                            sqlDetail += ",1,'',700000,'" & lComment.Replace("\", "\\").Replace("'", "\'") & "',0,0,0,0,0)"

                        Else

                            ' Column 3 is read as displayed, so the description is the text the
                            ' user sees in the grid.
                            Dim lComment As String = .GetDataDisplay(row, 3)
                            Dim lTVA As Integer = .GetData(row, 4)
                            Dim lqty As Double = .GetData(row, 5)
                            Dim lprice As Double = .GetData(row, 6)
                            Dim lTOTAL As Double = .GetData(row, 7)
                            ' Non-comment rows whose total is 0 are left out. The total is only
                            ' used for this test and is never written.
                            ok = (lTOTAL <> 0)

                            If ok Then
                                If sqlDetail.Length > 0 Then
                                    sqlDetail += ","
                                End If
                                sqlDetail += "(" & linvoiceid & "," & row + lnextsequence
                                sqlDetail += ",0"
                                ' Article number, account and TVA come from the target's
                                ' tblproducts by subquery, which is why the products are exported
                                ' first. The grid holds no values for these three columns.
                                sqlDetail += ",(select fldarticlenr from tblproducts where tblproducts.fldproductid = " & _
                                    lproductid & ")"
                                sqlDetail += ",(select fldaccount from tblproducts where tblproducts.fldproductid = " & _
                                    lproductid & ")"
                                sqlDetail += ",'" & lComment.Replace("\", "\\").Replace("'", "\'") & "'"
                                sqlDetail += "," & Str(lprice).Trim
                                sqlDetail += ",(select fldtva from tblproducts where tblproducts.fldproductid = " & _
                                    lproductid & ")"
                                ' The quantity from column 5 goes to fldqty. The value read into
                                ' lTVA from column 4 goes to fldnights, while fldtva comes from
                                ' the product subquery above.
                                sqlDetail += "," & Str(lqty).Trim
                                sqlDetail += "," & Str(lTVA).Trim
                                sqlDetail += "," & lproductid
                                sqlDetail += ")"
                            End If
                        End If
                    End If
                Next
            End With

            If lOverwrite Then
                sql = "delete from tblinvoicedetail where fldinvoiceid = " & linvoiceid & " ;"
                dbconn.Execute(sql)
            End If
            ' All kept rows go into one insert. When none remain, only the delete above runs.
            If sqlDetail.Length > 0 Then
                sql = "insert into tblinvoicedetail (fldinvoiceid,fldsequence,fldcomment,fldarticlenr,fldaccount,flddescription,fldprice,fldtva,fldqty,fldnights,fldproductid)values" & sqlDetail
                dbconn.Execute(sql)
            End If
            AddInvoiceDetail = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sql)
        End Try
    End Function

    ''' <summary>
    ''' Renders the invoice from the template tables of dbconn and sends it straight to the printer
    ''' named in the settings, then sets fldnochange to 1. The logo and conditions files are cached
    ''' on disk. The logo is fetched again when its version in tblpictures is higher than the
    ''' version saved in the registry, and the conditions when their version differs from it.
    ''' </summary>
    Private Sub PrintInvoice(ByVal dbconn As ADODB.Connection, ByVal linvoiceid As Long)
        Dim sql As String = ""
        Try
            Dim lTerminal As Long
            Dim rPC As New ADODB.Recordset
            ' Looks up the terminal number by this computer's name, with quotes in the name
            ' escaped.
            rPC.Open(" SELECT fldterminal from tblterminals where fldcomputername = '" & My.Computer.Name.Replace("'", "\'") & "';", dbconn, 0, 1)
            If Not rPC.EOF Then
                lTerminal = rPC.Fields("fldterminal").Value
            End If
            rPC.Close()
            ' lTerminal stays 0 when no row matched. A row is then inserted with 0, and the value
            ' returned by GetInsertID is used instead.
            If lTerminal = 0 Then
                sql = "insert into tblterminals (fldterminal,fldcomputername)values(0,'" & My.Computer.Name.Replace("'", "\'") & "');"
                dbconn.Execute(sql)
                lTerminal = mysql.GetInsertID(dbconn)
            End If

            Dim names(2) As String
            names(0) = "tblsettings1"
            names(1) = "tblsettings2"
            names(2) = "tblsettings3"
            'constante
            Dim rstSet As New ADODB.Recordset
            Dim ckeck(255) As Boolean, value(255) As Double, text(255) As String
            Dim x As Byte
            ' Each settings table is read for terminal 0 and for this terminal, ordered by
            ' fldterminal. A terminal-specific row is therefore read after the shared row with the
            ' same fldid and overwrites it. Example: fldid 45 holding 10 for terminal 0 and 12 for
            ' terminal 3 leaves value(45) = 12 on terminal 3. Every fldid must lie between 0 and
            ' 255.
            For x = 0 To 2
                sql = " SELECT fldid,fldvalue from " & names(x) & " where fldterminal = 0 or fldterminal = " & lTerminal & " ORDER by fldterminal,fldid;"
                rstSet.Open(sql, dbconn, 0, 1)
                While Not rstSet.EOF
                    ' The first table fills ckeck, the second value and the third text, where a
                    ' null text becomes an empty string.
                    If x = 0 Then
                        ckeck(rstSet.Fields("fldid").Value) = rstSet.Fields("fldvalue").Value
                    ElseIf x = 1 Then
                        value(rstSet.Fields("fldid").Value) = rstSet.Fields("fldvalue").Value
                    ElseIf x = 2 Then
                        If Not IsDBNull(rstSet.Fields("fldvalue").Value) Then
                            text(rstSet.Fields("fldid").Value) = rstSet.Fields("fldvalue").Value
                        Else
                            text(rstSet.Fields("fldid").Value) = ""
                        End If
                    End If
                    rstSet.MoveNext()
                End While
                rstSet.Close()
            Next


            'path aanmaken
            Dim path As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "presys")
            ' The cache folder is a fixed folder under the temp directory, then host, then
            ' database, so each target keeps its own logo.
            If Not My.Computer.FileSystem.DirectoryExists(path) Then
                My.Computer.FileSystem.CreateDirectory(path)
            End If
            path = IO.Path.Combine(path, exHost)
            If Not My.Computer.FileSystem.DirectoryExists(path) Then
                My.Computer.FileSystem.CreateDirectory(path)
            End If
            path = IO.Path.Combine(path, exDatabase)
            If Not My.Computer.FileSystem.DirectoryExists(path) Then
                My.Computer.FileSystem.CreateDirectory(path)
            End If

            'logo
            Dim lversion As Integer = 0
            Dim lop As New ADODB.Recordset
            sql = "SELECT fldversion from tblpictures where fldpictureid = " & DBPictures.CustomerLogo & ";"
            lop.Open(sql, dbconn, 0, 1)
            If Not lop.EOF Then
                lversion = lop.Fields("fldversion").Value
            End If
            lop.Close()
            ' The registry default of -1 makes the first run fetch any version from 0 up. The old
            ' file is deleted first. The saved version is updated only after the new file has been
            ' written.
            If lversion > cm.GetRegister(exHost & exDatabase & "versions", "customerlogo", -1) Then
                If My.Computer.FileSystem.FileExists(IO.Path.Combine(path, "customerlogo.bmp")) Then
                    My.Computer.FileSystem.DeleteFile(IO.Path.Combine(path, "customerlogo.bmp"))
                End If
                Dim lop1 As New ADODB.Recordset
                sql = "select fldpicture from tblpictures where fldpictureid = " & DBPictures.CustomerLogo & ";"
                lop1.Open(sql, dbconn, 0, 1)
                If Not lop1.EOF Then
                    Dim lstream As New ADODB.Stream()
                    lstream.Type = ADODB.StreamTypeEnum.adTypeBinary
                    lstream.Open()
                    lstream.Write(lop1.Fields("fldpicture").Value)
                    lstream.SaveToFile(IO.Path.Combine(path, "customerlogo.bmp"), ADODB.SaveOptionsEnum.adSaveCreateOverWrite)
                    lstream.Close()
                    lstream = Nothing
                    cm.SaveRegister(exHost & exDatabase & "versions", "customerlogo", lversion)
                End If
                lop1.Close()
            End If

            lop = New ADODB.Recordset
            sql = " SELECT fldversion from tblpictures where fldpictureid = " & DBPictures.Conditions & ";"
            lop.Open(sql, dbconn, 0, 1)
            If Not lop.EOF Then
                ' The conditions file lives in GlobalDir. It is fetched again when the version
                ' differs in either direction or the file is missing. A null picture leaves any
                ' existing file in place, and the new version is saved all the same.
                Dim lPath As String = IO.Path.Combine(GlobalDir, "conditions.rtf")
                Dim lVersionDB As Integer = lop.Fields("fldversion").Value
                If lVersionDB <> cm.GetRegister(exHost & exDatabase & "versions", CStr(DBPictures.Conditions), 0) Or Not My.Computer.FileSystem.FileExists(lPath) Then
                    Dim lopr As New ADODB.Recordset
                    lopr.Open(" select fldpicture from tblpictures where fldpictureid = " & DBPictures.Conditions & ";", dbconn, 0, 1)
                    If Not lopr.EOF Then
                        If Not IsDBNull(lopr.Fields("fldpicture").Value) Then
                            If My.Computer.FileSystem.FileExists(lPath) Then
                                My.Computer.FileSystem.DeleteFile(lPath)
                            End If
                            Dim lstream As New ADODB.Stream()
                            lstream.Type = ADODB.StreamTypeEnum.adTypeBinary
                            lstream.Open()
                            lstream.Write(lopr.Fields("fldpicture").Value)
                            lstream.SaveToFile(lPath, ADODB.SaveOptionsEnum.adSaveCreateOverWrite)
                            lstream.Close()
                            lstream = Nothing
                        End If
                    End If
                    lopr.Close()
                    cm.SaveRegister(exHost & exDatabase & "versions", DBPictures.Conditions, lop.Fields("fldversion").Value)
                End If
            End If
            lop.Close()

            Dim fieldDef(77) As String
            Dim rst As New ADODB.Recordset

            ' The settings value at index 164 selects the template. Each row stores its fldvalue
            ' at fieldDef(fldid), so fldid must lie between 0 and 77. Ids without a row stay
            ' Nothing.
            rst.Open(" SELECT fldid, fldvalue from tblinvoicesettings where fldtemplate = " & value(164) & ";", dbconn, 0, 1)
            While Not rst.EOF
                fieldDef(rst.Fields("fldid").Value) = rst.Fields("fldvalue").Value
                rst.MoveNext()
            End While
            rst.Close()

            Dim border(5) As Integer
            border(0) = -1
            border(1) = value(45)
            border(2) = value(46)
            border(3) = value(47)
            border(4) = value(48)
            border(5) = value(49)

            Try

                Dim prview As New JalveRix.clPrintPreview
                Dim printTemplateid As Integer = 0
                printTemplateid = value(164)
                ' fieldDef(5) is the number of copies. When it is 0, nothing is rendered or
                ' printed and fldnochange is left unchanged.
                If fieldDef(5) > 0 Then

                    Dim tpl As New JalveRix.clsLibrary.clTemplate(JalveRix.clGlobal.TemplateType.INVOICE, linvoiceid, dbconn)

                    Dim lgap As Double = 0
                    ' Lines per page are the table height fieldDef(73) / 15, minus the 18 units of
                    ' the header band, divided by the 17-unit row pitch used below. Example: 4620
                    ' / 15 = 308, 308 - 18 = 290, and 290 \ 17 = 17 lines. A height that leaves
                    ' less than one row gives 0, the page count then divides by zero, and the
                    ' inner Catch logs the error.
                    Dim nlinespage = (fieldDef(73) / 15 - 18) \ 17
                    ' With no detail lines, (0 - 1) \ n truncates to 0, so one page is still
                    ' printed with its header fields.
                    Dim nLines As Integer = tpl.getDetail.Count
                    ' Example: 40 detail lines at 16 per page give 39 \ 16 + 1 = 3 pages.
                    Dim nPages = ((nLines - 1) \ nlinespage) + 1

                    With New JalveRix.frmPreview
                        ' A result of 561 selects A5; 794 and every other value select A4.
                        Select Case prview.PX(fieldDef(1))
                            Case 794
                                .doc.PageLayout.PageSettings.PaperKind = Drawing.Printing.PaperKind.A4
                            Case 561
                                .doc.PageLayout.PageSettings.PaperKind = Drawing.Printing.PaperKind.A5
                            Case Else
                                .doc.PageLayout.PageSettings.PaperKind = Drawing.Printing.PaperKind.A4
                        End Select

                        .doc.DocumentInfo.Author = "presys"
                        .doc.DocumentInfo.Title = "invoice"
                        .doc.PageLayout.PageSettings.Landscape = False
                        ' With all margins at zero, every position below is measured from the
                        ' paper edge.
                        .doc.PageLayout.PageSettings.BottomMargin = "0mm"
                        .doc.PageLayout.PageSettings.TopMargin = "0mm"
                        .doc.PageLayout.PageSettings.LeftMargin = "0mm"
                        .doc.PageLayout.PageSettings.RightMargin = "0mm"
                        .doc.AllowNonReflowableDocs = True

                        Dim pagenr As Integer = 0
                        ' When fieldDef(77) is set, every page after the first gets a conditions
                        ' page in front of it. The same flag switches the printer to duplex below,
                        ' so each invoice page has the conditions on its back. PaperKind 9 is A4
                        ' and 11 is A5, and the rich-text box is sized for each.
                        For pagenr = 1 To nPages
                            If pagenr = 1 Then
                                .doc.StartDoc()
                            Else
                                If fieldDef(77) Then
                                    .doc.NewPage()
                                    Dim lPath As String = IO.Path.Combine(path, "conditions.rtf")
                                    Dim lConditions As String = "Voorwaarden zijn niet gekend voor dit systeem!"
                                    If My.Computer.FileSystem.FileExists(lPath) Then
                                        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(lPath)
                                        lConditions = sr.ReadToEnd()
                                        sr.Close()
                                    End If
                                    Select Case .doc.PageLayout.PageSettings.PaperKind
                                        Case 9
                                            .doc.RenderDirectRichText("10mm", "10mm", lConditions, "180mm", "277mm")
                                        Case 11
                                            .doc.RenderDirectRichText("6mm", "6mm", lConditions, "138mm", "190mm")
                                    End Select
                                End If
                                .doc.NewPage()
                            End If

                            ' The cached logo is drawn when fieldDef(3) is set and the file
                            ' exists. It is placed at fieldDef(74), fieldDef(75) with width
                            ' fieldDef(4) and keeps its aspect ratio.
                            If fieldDef(3) Then
                                If My.Computer.FileSystem.FileExists(IO.Path.Combine(path, "customerlogo.bmp")) Then
                                    Dim aligne As New C1.C1Preview.ImageAlign
                                    aligne.KeepAspectRatio = True
                                    aligne.StretchHorz = True
                                    aligne.StretchVert = True
                                    Dim aImg = New Drawing.Bitmap(IO.Path.Combine(path, "customerlogo.bmp"))
                                    .doc.RenderDirectImage(prview.Calcmm(prview.PX(fieldDef(74))), prview.Calcmm(prview.PX(fieldDef(75))), aImg, prview.Calcmm(prview.PX(fieldDef(4))), "", aligne)
                                End If
                            End If

                            ' The template's free fields (fldtype 0) are read again for every
                            ' page, so each page repeats them.
                            rst = New ADODB.Recordset
                            rst.Open(" SELECT * from tblfields where fldtype = " & 0 & " AND fldtemplate = " & printTemplateid & ";", dbconn, 0, 1)

                            While Not rst.EOF

                                Dim lvalue As String = ""
                                ' Ids 1 to 15 show text(id + 2), 16 shows text(19), and 17 to 21
                                ' show text(id + 4), so text(18) and text(20) are never printed
                                ' here.
                                Select Case rst.Fields("fldid").Value
                                    Case 1
                                        lvalue = text(3)
                                    Case 2
                                        lvalue = text(4)
                                    Case 3
                                        lvalue = text(5)
                                    Case 4
                                        lvalue = text(6)
                                    Case 5
                                        lvalue = text(7)
                                    Case 6
                                        lvalue = text(8)
                                    Case 7
                                        lvalue = text(9)
                                    Case 8
                                        lvalue = text(10)
                                    Case 9
                                        lvalue = text(11)
                                    Case 10
                                        lvalue = text(12)
                                    Case 11
                                        lvalue = text(13)
                                    Case 12
                                        lvalue = text(14)
                                    Case 13
                                        lvalue = text(15)
                                    Case 14
                                        lvalue = text(16)
                                    Case 15
                                        lvalue = text(17)
                                    Case 16
                                        lvalue = text(19)
                                    Case 17
                                        lvalue = text(21)
                                    Case 18
                                        lvalue = text(22)
                                    Case 19
                                        lvalue = text(23)
                                    Case 20
                                        lvalue = text(24)
                                    Case 21
                                        lvalue = text(25)
                                    Case 50
                                        lvalue = tpl.getDescription(False)
                                    Case 51
                                        ' Every page except the last adds its page number, e.g.
                                        ' "(1/3)" on page 1 of 3.
                                        lvalue = IIf(pagenr = nPages, tpl.getInvoice, tpl.getInvoice & " (" & pagenr & "/" & nPages & ")")
                                    Case 52
                                        lvalue = tpl.getDateFormat
                                    Case 53
                                        lvalue = tpl.getPayDateFormat
                                    Case 54
                                        lvalue = tpl.getRef1
                                    Case 55
                                        lvalue = tpl.getRef2
                                    Case 56
                                        lvalue = tpl.getPayRef
                                    Case 57, 87, 88
                                        ' Totals appear only on the last page. Earlier pages show
                                        ' "-----" for the main totals and nothing for the TVA
                                        ' breakdown. The breakdown lists rates 1 to 5, each as
                                        ' percentage, amount excluding TVA and TVA amount.
                                        lvalue = IIf(pagenr = nPages, tpl.getExclFormat(0), "-----")
                                    Case 58, 80, 81, 82
                                        lvalue = IIf(pagenr = nPages, tpl.getInclformat(0), "-----")
                                    Case 59
                                        lvalue = IIf(pagenr = nPages, tpl.getTVAFormat(0), "-----")
                                    Case 60
                                        lvalue = IIf(pagenr = nPages, tpl.getTVAPercentage(1), "")
                                    Case 61
                                        lvalue = IIf(pagenr = nPages, tpl.getExclFormat(1), "")
                                    Case 62
                                        lvalue = IIf(pagenr = nPages, tpl.getTVAFormat(1), "")
                                    Case 63
                                        lvalue = IIf(pagenr = nPages, tpl.getTVAPercentage(2), "")
                                    Case 64
                                        lvalue = IIf(pagenr = nPages, tpl.getExclFormat(2), "")
                                    Case 65
                                        lvalue = IIf(pagenr = nPages, tpl.getTVAFormat(2), "")
                                    Case 66
                                        lvalue = IIf(pagenr = nPages, tpl.getTVAPercentage(3), "")
                                    Case 67
                                        lvalue = IIf(pagenr = nPages, tpl.getExclFormat(3), "")
                                    Case 68
                                        lvalue = IIf(pagenr = nPages, tpl.getTVAFormat(3), "")
                                    Case 69
                                        lvalue = IIf(pagenr = nPages, tpl.getTVAPercentage(4), "")
                                    Case 70
                                        lvalue = IIf(pagenr = nPages, tpl.getExclFormat(4), "")
                                    Case 71
                                        lvalue = IIf(pagenr = nPages, tpl.getTVAFormat(4), "")
                                    Case 72
                                        lvalue = IIf(pagenr = nPages, tpl.getTVAPercentage(5), "")
                                    Case 73
                                        lvalue = IIf(pagenr = nPages, tpl.getExclFormat(5), "")
                                    Case 74
                                        lvalue = IIf(pagenr = nPages, tpl.getTVAFormat(5), "")
                                    Case 75
                                        lvalue = IIf(pagenr = nPages, tpl.getInclformat(0), "")
                                    Case 76
                                        lvalue = IIf(pagenr = nPages, tpl.getPayedFormat, "")
                                    Case 77
                                        lvalue = IIf(pagenr = nPages, tpl.getUnpayedformat, "")
                                    ' These ids print nothing, because an empty value is skipped
                                    ' below.
                                    Case 78, 79
                                        'niet invoeren
                                    Case 84
                                        Dim lInv As New ADODB.Recordset
                                        ' Sums nights × quantity × price over the detail lines of
                                        ' all this customer's invoices, and all their payments. Id
                                        ' 84 also subtracts this invoice's getIncl(0), leaving the
                                        ' balance of the other invoices. Example: with 1000
                                        ' invoiced, 300 on this invoice and 400 paid, it shows
                                        ' 300, while ids 85 and 86 show 1000 - 400 = 600.
                                        lInv.Open(" SELECT sum((SELECT SUM(fldNights*fldQTY*fldPrice) FROM tblInvoiceDetail WHERE tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid)) as TotalInvoice,SUM((SELECT SUM(fldsum) FROM tblinvoicepayment WHERE tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid)) as TotalPayed FROM tblinvoice WHERE tblinvoice.fldcustomerid = " & tpl.getCustomerid & " GROUP BY tblinvoice.fldcustomerid;", dbconn, 0, 1)
                                        Dim lTotalInvoice As Double
                                        If Not IsDBNull(lInv.Fields("totalinvoice").Value) Then
                                            lTotalInvoice = lInv.Fields("totalinvoice").Value
                                        Else
                                            lTotalInvoice = 0
                                        End If
                                        Dim lTotalPayed As Double
                                        If Not IsDBNull(lInv.Fields("totalpayed").Value) Then
                                            lTotalPayed = lInv.Fields("totalpayed").Value
                                        Else
                                            lTotalPayed = 0
                                        End If
                                        lvalue = IIf(pagenr = nPages, lTotalInvoice - tpl.getIncl(0) - lTotalPayed, "----")
                                        lInv.Close()
                                    Case 85, 86
                                        Dim lInv As New ADODB.Recordset
                                        lInv.Open(" SELECT sum((SELECT SUM(fldNights*fldQTY*fldPrice) FROM tblInvoiceDetail WHERE tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid)) as TotalInvoice,SUM((SELECT SUM(fldsum) FROM tblinvoicepayment WHERE tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid)) as TotalPayed FROM tblinvoice WHERE tblinvoice.fldcustomerid = " & tpl.getCustomerid & " GROUP BY tblinvoice.fldcustomerid;", dbconn, 0, 1)
                                        Dim lTotalInvoice As Double
                                        If Not IsDBNull(lInv.Fields("totalinvoice").Value) Then
                                            lTotalInvoice = lInv.Fields("totalinvoice").Value
                                        Else
                                            lTotalInvoice = 0
                                        End If
                                        Dim lTotalPayed As Double
                                        If Not IsDBNull(lInv.Fields("totalpayed").Value) Then
                                            lTotalPayed = lInv.Fields("totalpayed").Value
                                        Else
                                            lTotalPayed = 0
                                        End If
                                        lInv.Close()
                                        lvalue = IIf(pagenr = nPages, lTotalInvoice - lTotalPayed, "----")
                                    Case 89
                                        lvalue = IIf(pagenr = nPages, tpl.getKTP_Format, "")
                                    Case 90, 91
                                        lvalue = IIf(pagenr = nPages, tpl.getFormat_inclKTP, "")
                                    Case 100
                                        lvalue = tpl.getCustomer.getID
                                    Case 101
                                        lvalue = tpl.getCustomer.getName
                                    Case 102
                                        lvalue = tpl.getCustomer.GetFirstname(True)
                                    Case 103
                                        lvalue = tpl.getCustomer.getTitle
                                    Case 104
                                        lvalue = tpl.getCustomer.getFirstnameAndName
                                    Case 105
                                        lvalue = tpl.getCustomer.getNameAndFirstname
                                    Case 106
                                        lvalue = tpl.getCustomer.getTitleAndFirstnameAndName
                                    Case 107
                                        lvalue = tpl.getCustomer.getTitleAndNameAndfirstname
                                    Case 108
                                        lvalue = tpl.getCustomer.getAdress
                                    Case 109
                                        lvalue = tpl.getCustomer.getZip
                                    Case 110
                                        lvalue = tpl.getCustomer.getCity
                                    Case 111
                                        lvalue = tpl.getCustomer.getState
                                    Case 112
                                        lvalue = tpl.getCustomer.getCountry
                                    Case 113
                                        lvalue = tpl.getCustomer.getZipAndCity
                                    Case 114
                                        lvalue = tpl.getCustomer.getCountyAndZipAndCity
                                    Case 115
                                        lvalue = tpl.getCustomer.getTVA
                                    Case 116
                                        lvalue = tpl.getReservation.getRes
                                    Case 117
                                        lvalue = tpl.getReservation.getBeginFormat
                                    Case 118
                                        lvalue = tpl.getReservation.getEndFormat
                                    Case 119
                                        lvalue = tpl.getReservation.getObjects
                                    Case 120
                                        lvalue = tpl.getCustomer.getLanguageFormat
                                    Case 121
                                        lvalue = tpl.getCustomer.GetFirstname(False)
                                    Case Else
                                        ' Any other id prints the field's fixed text from fldtext.
                                        lvalue = rst.Fields("fldtext").Value
                                End Select

                                ' Empty values are not drawn, so unused fields leave no trace.
                                ' Font name, size, style flags, colour and position all come from
                                ' the field's own row.
                                If lvalue Is Nothing Then lvalue = ""
                                If lvalue.Length > 0 Then
                                    Dim style As Byte = prview.GetFontStyle(rst.Fields("fldfontbold").Value, rst.Fields("fldfontitalic").Value, rst.Fields("fldfontunderline").Value, rst.Fields("fldfontstrikethru").Value)
                                    Dim lFont As New System.Drawing.Font(rst.Fields("fldfontname").Value.ToString, rst.Fields("fldfontsize").Value, CType(style, FontStyle), GraphicsUnit.Point)
                                    .doc.RenderDirectText(prview.Calcmm(prview.PX(rst.Fields("fldleft").Value)), prview.Calcmm(prview.PX(rst.Fields("fldtop").Value)), lvalue, "", lFont, Color.FromArgb(rst.Fields("fldfontcolor").Value))
                                End If
                                rst.MoveNext()
                            End While
                            rst.Close()

                            ' Column edges are the table left fieldDef(18) plus the widths
                            ' fieldDef(12) to fieldDef(16), each divided by 15. Example: left 1500
                            ' and widths 1500 and 4500 give lo1 100, lo2 200 and lo3 500 before
                            ' Calcmm.
                            Dim lo1 As String = "0mm"
                            Dim lo2 As String = "0mm"
                            Dim lo3 As String = "0mm"
                            Dim lo4 As String = "0mm"
                            Dim lo5 As String = "0mm"
                            Dim lo6 As String = "0mm"
                            ' A template without an id 76 row shows the article column. When that
                            ' column is off, its width fieldDef(12) is left out, so lo2 equals lo1
                            ' and every later column moves left.
                            If fieldDef(76) Is Nothing Then
                                fieldDef(76) = True
                            End If

                            If fieldDef(76) Then
                                lo1 = prview.Calcmm(fieldDef(18) / 15)
                                lo2 = prview.Calcmm(fieldDef(18) / 15 + fieldDef(12) / 15)
                                lo3 = prview.Calcmm(fieldDef(18) / 15 + fieldDef(12) / 15 + fieldDef(13) / 15)
                                lo4 = prview.Calcmm(fieldDef(18) / 15 + fieldDef(12) / 15 + fieldDef(13) / 15 + fieldDef(14) / 15)
                                lo5 = prview.Calcmm(fieldDef(18) / 15 + fieldDef(12) / 15 + fieldDef(13) / 15 + fieldDef(14) / 15 + fieldDef(15) / 15)
                                lo6 = prview.Calcmm(fieldDef(18) / 15 + fieldDef(12) / 15 + fieldDef(13) / 15 + fieldDef(14) / 15 + fieldDef(15) / 15 + fieldDef(16) / 15)
                            Else
                                lo1 = prview.Calcmm(fieldDef(18) / 15)
                                lo2 = prview.Calcmm(fieldDef(18) / 15)
                                lo3 = prview.Calcmm(fieldDef(18) / 15 + fieldDef(13) / 15)
                                lo4 = prview.Calcmm(fieldDef(18) / 15 + fieldDef(13) / 15 + fieldDef(14) / 15)
                                lo5 = prview.Calcmm(fieldDef(18) / 15 + fieldDef(13) / 15 + fieldDef(14) / 15 + fieldDef(15) / 15)
                                lo6 = prview.Calcmm(fieldDef(18) / 15 + fieldDef(13) / 15 + fieldDef(14) / 15 + fieldDef(15) / 15 + fieldDef(16) / 15)
                            End If

                            ' linel is the table top. The header band below it is 18 units high, a
                            ' line marks its bottom, and the rows start there.
                            Dim linel As Long = fieldDef(19) / 15

                            If fieldDef(76) Then
                                ' Header texts are fieldDef(6) to fieldDef(11). Each has a block
                                ' of seven settings: font name, size, colour, then bold, italic,
                                ' underline and strikeout flags. The blocks run from 27 to 33 for
                                ' the first column up to 62 to 68 for the last. The article header
                                ' needs fieldDef(76) and the TVA header fieldDef(69).
                                .doc.RenderDirectText(lo1 & " + 2mm", prview.Calcmm(linel), fieldDef(6), prview.Calcmm(fieldDef(12) / 15), New System.Drawing.Font(fieldDef(27), fieldDef(28), CType(prview.GetFontStyle(fieldDef(30), fieldDef(31), fieldDef(32), fieldDef(33)), FontStyle), GraphicsUnit.Point), System.Drawing.Color.FromArgb(fieldDef(29)))
                            End If
                            .doc.RenderDirectText(lo2 & " + 2mm", prview.Calcmm(linel), fieldDef(7), prview.Calcmm(fieldDef(13) / 15), New System.Drawing.Font(fieldDef(34), fieldDef(35), CType(prview.GetFontStyle(fieldDef(37), fieldDef(38), fieldDef(39), fieldDef(40)), FontStyle), GraphicsUnit.Point), System.Drawing.Color.FromArgb(fieldDef(36)))
                            .doc.RenderDirectText(lo3, prview.Calcmm(linel), fieldDef(8), prview.Calcmm(fieldDef(14) / 15), New System.Drawing.Font(fieldDef(41), fieldDef(42), CType(prview.GetFontStyle(fieldDef(44), fieldDef(45), fieldDef(46), fieldDef(47)), FontStyle), GraphicsUnit.Point), System.Drawing.Color.FromArgb(fieldDef(43)), C1.C1Preview.AlignHorzEnum.Center)
                            .doc.RenderDirectText(lo4, prview.Calcmm(linel), fieldDef(9), prview.Calcmm(fieldDef(15) / 15), New System.Drawing.Font(fieldDef(48), fieldDef(49), CType(prview.GetFontStyle(fieldDef(51), fieldDef(52), fieldDef(53), fieldDef(54)), FontStyle), GraphicsUnit.Point), System.Drawing.Color.FromArgb(fieldDef(50)), C1.C1Preview.AlignHorzEnum.Center)
                            .doc.RenderDirectText(lo5, prview.Calcmm(linel), fieldDef(10), prview.Calcmm(fieldDef(16) / 15), New System.Drawing.Font(fieldDef(55), fieldDef(56), CType(prview.GetFontStyle(fieldDef(58), fieldDef(59), fieldDef(60), fieldDef(61)), FontStyle), GraphicsUnit.Point), System.Drawing.Color.FromArgb(fieldDef(57)), C1.C1Preview.AlignHorzEnum.Center)
                            If fieldDef(69) Then
                                .doc.RenderDirectText(lo6, prview.Calcmm(linel), fieldDef(11), prview.Calcmm(fieldDef(17) / 15), New System.Drawing.Font(fieldDef(62), fieldDef(63), CType(prview.GetFontStyle(fieldDef(65), fieldDef(66), fieldDef(67), fieldDef(68)), FontStyle), GraphicsUnit.Point), System.Drawing.Color.FromArgb(fieldDef(64)), C1.C1Preview.AlignHorzEnum.Center)
                            End If

                            ' The header line spans the table width fieldDef(72). fieldDef(71)
                            ' adds a frame of that width with height fieldDef(73).
                            .doc.RenderDirectLine(lo1, prview.Calcmm(linel + 18), prview.Calcmm(fieldDef(72) / 15 + fieldDef(18) / 15), prview.Calcmm(linel + 18), New C1.C1Preview.LineDef("0.5pt", Color.Black, Drawing2D.DashStyle.Solid))
                            If fieldDef(71) Then
                                .doc.RenderDirectRectangle(lo1, prview.Calcmm(linel), prview.Calcmm(fieldDef(72) / 15), prview.Calcmm(fieldDef(73) / 15), New C1.C1Preview.LineDef("0.5pt", Color.Black, Drawing2D.DashStyle.Solid), Color.Transparent)
                            End If
                            ' All detail rows use one font built from fieldDef(20), fieldDef(21)
                            ' and the flags 23 to 26, drawn in colour fieldDef(22).
                            Dim nFont As New Font(fieldDef(20), fieldDef(21), CType(prview.GetFontStyle(fieldDef(23), fieldDef(24), fieldDef(25), fieldDef(26)), FontStyle), GraphicsUnit.Point)
                            For ln As Integer = 1 To nlinespage
                                ' aline is the zero-based detail index, and ypos moves 17 units
                                ' down per row below the header band. Example: with 17 lines per
                                ' page, row 1 of page 2 shows detail 17 at table top + 18.
                                Dim aline As Integer = (pagenr * nlinespage) - nlinespage + ln - 1
                                Dim ypos As String = prview.Calcmm(fieldDef(19) / 15 + 18 + (ln * 17) - 17)

                                ' Past the last detail line the row loop ends, so only the last
                                ' page stops early.
                                If aline <= tpl.getDetail.Count - 1 Then
                                    If Not tpl.getDetail.Item(aline).isComment Then
                                        If fieldDef(76) Then
                                            .doc.RenderDirectText(lo1, ypos, tpl.getDetail.Item(aline).getArticle, prview.Calcmm(fieldDef(12) / 15), nFont, System.Drawing.Color.FromArgb(fieldDef(22)))
                                        End If

                                        .doc.RenderDirectText(lo2 & " + 2mm", ypos, tpl.getDetail.Item(aline).getDesciption, prview.Calcmm(fieldDef(13) / 15), nFont, System.Drawing.Color.FromArgb(fieldDef(22)))

                                        ' Numbers are right-aligned in their columns, 10 units
                                        ' short of the column width. ST1(4) switches price and
                                        ' subtotal to their Ex variants.
                                        .doc.RenderDirectText(lo3, ypos, tpl.getDetail.Item(aline).getSTRQTY, prview.Calcmm(fieldDef(14) / 15 - 10), nFont, System.Drawing.Color.FromArgb(fieldDef(22)), C1.C1Preview.AlignHorzEnum.Right)
                                        If ST1(4) Then
                                            .doc.RenderDirectText(lo4, ypos, tpl.getDetail.Item(aline).getPriceFormatEx, prview.Calcmm(fieldDef(15) / 15 - 10), nFont, System.Drawing.Color.FromArgb(fieldDef(22)), C1.C1Preview.AlignHorzEnum.Right)
                                            .doc.RenderDirectText(lo5, ypos, tpl.getDetail.Item(aline).getSubTotalExFormat, prview.Calcmm(fieldDef(16) / 15 - 10), nFont, System.Drawing.Color.FromArgb(fieldDef(22)), C1.C1Preview.AlignHorzEnum.Right)
                                        Else
                                            .doc.RenderDirectText(lo4, ypos, tpl.getDetail.Item(aline).getPriceFormat, prview.Calcmm(fieldDef(15) / 15 - 10), nFont, System.Drawing.Color.FromArgb(fieldDef(22)), C1.C1Preview.AlignHorzEnum.Right)
                                            .doc.RenderDirectText(lo5, ypos, tpl.getDetail.Item(aline).getSubTotalFormat, prview.Calcmm(fieldDef(16) / 15 - 10), nFont, System.Drawing.Color.FromArgb(fieldDef(22)), C1.C1Preview.AlignHorzEnum.Right)
                                        End If
                                        If fieldDef(69) Then
                                            .doc.RenderDirectText(lo6, ypos, TVA(tpl.getDetail.Item(aline).getTVA) & "%", prview.Calcmm(fieldDef(17) / 15), nFont, System.Drawing.Color.FromArgb(fieldDef(22)), C1.C1Preview.AlignHorzEnum.Center)
                                        End If
                                    Else
                                        ' Comment lines span the full table width. Quantity 0 or 1
                                        ' prints plain text, 2 prints underlined, and any other
                                        ' value prints nothing.
                                        Select Case tpl.getDetail.Item(aline).getQTY
                                            Case 0
                                                .doc.RenderDirectText(lo1 & " + 2mm", ypos, tpl.getDetail.Item(aline).getDesciption, prview.Calcmm(fieldDef(72) / 15 - 10), nFont, System.Drawing.Color.FromArgb(fieldDef(22)))
                                            Case 1
                                                .doc.RenderDirectText(lo1 & " + 2mm", ypos, tpl.getDetail.Item(aline).getDesciption, prview.Calcmm(fieldDef(72) / 15 - 10), nFont, System.Drawing.Color.FromArgb(fieldDef(22)))
                                            Case 2
                                                Dim BoldFont As New Drawing.Font(nFont.Name, nFont.Size, FontStyle.Underline, GraphicsUnit.Point)
                                                .doc.RenderDirectText(lo1 & " + 2mm", ypos, tpl.getDetail.Item(aline).getDesciption, prview.Calcmm(fieldDef(72) / 15 - 10), BoldFont, System.Drawing.Color.FromArgb(fieldDef(22)))
                                        End Select
                                    End If
                                Else
                                    Exit For
                                End If

                            Next

                        Next

                        ' After the last page a final conditions page is added when fieldDef(77)
                        ' is set, so the last invoice page also has the conditions on its back.
                        If fieldDef(77) Then
                            .doc.NewPage()
                            Dim lPath As String = IO.Path.Combine(path, "conditions.rtf")
                            Dim lConditions As String = IIf(_ML, _TL(650), "Voorwaarden zijn niet gekend voor dit systeem!")
                            If My.Computer.FileSystem.FileExists(lPath) Then
                                Dim sr As System.IO.StreamReader = New System.IO.StreamReader(lPath)
                                lConditions = sr.ReadToEnd()
                                sr.Close()
                            End If
                            Select Case .doc.PageLayout.PageSettings.PaperKind
                                Case 9
                                    .doc.RenderDirectRichText("10mm", "10mm", lConditions, "180mm", "277mm")
                                Case 11
                                    .doc.RenderDirectRichText("6mm", "6mm", lConditions, "138mm", "190mm")
                            End Select
                        End If

                        .doc.EndDoc()
                        ' The number of copies comes from fieldDef(5), duplex follows the
                        ' conditions flag, and the printer name is text(26).
                        Dim nPrinter As New Drawing.Printing.PrinterSettings
                        nPrinter.Copies = fieldDef(5)
                        If fieldDef(77) Then
                            nPrinter.Duplex = Drawing.Printing.Duplex.Vertical
                        Else
                            nPrinter.Duplex = Drawing.Printing.Duplex.Simplex
                        End If
                        nPrinter.PrinterName = text(26)
                        .doc.Print(nPrinter, True)
                        ' fldnochange is set only after Print returns without an error.
                        dbconn.Execute(" update tblinvoice set fldnochange = 1 where fldinvoiceid = " & linvoiceid & ";")

                    End With
                End If
            Catch ex As Exception

                ' Errors while rendering are only logged here, and the invoice keeps its previous
                ' fldnochange value.
                mysql.Errorhandler(ex.Message, ex.ToString)
            End Try

        Catch ex As Exception
            ' sql holds the last statement built, so the log shows which query was running when
            ' the setup failed.
            mysql.Errorhandler(ex.Message, ex.ToString, True, sql)
        End Try
    End Sub

End Class
