Imports TXTextControl

' Templates (tbldefaultletters), customer letters (tblcustomerletters), their file cache under
' GlobalDir and the mail merge that fills a template's field codes.
Partial Public Class Local

    ''' <summary>A template of tbldefaultletters as the picker (frmDefault) lists it.</summary>
    Public Class Document
        Private ID As Long, Description As String, Language As Integer, Category As Integer, Version As Integer

        Public Sub New(lID As Long, lDescription As String, lLanguage As Integer, lCategory As Integer, lVersion As Integer)
            ID = lID : Description = lDescription : Language = lLanguage : Category = lCategory : Version = lVersion
        End Sub
        Public Overrides Function ToString() As String
            Return Description
        End Function
        Public Function GetID() As Long
            Return ID
        End Function
        Public Sub SetID(lID As Long)
            ID = lID
        End Sub
        Public Function GetDescription() As String
            Return Description
        End Function
        Public Sub SetDescription(lDescription As String)
            Description = lDescription
        End Sub
        Public Function getLanguage() As Integer
            Return Language
        End Function
        Public Function getCategory() As Integer
            Return Category
        End Function
        Public Function getVersion() As Integer
            Return Version
        End Function
        ''' <summary>Each save stores a new version, so the cached file of the old one is not reused.</summary>
        Public Sub IncreaseVersion()
            Version += 1
        End Sub
    End Class

    ''' <summary>A merged letter stored for a customer in tblcustomerletters.</summary>
    Public Class CustomerDocument
        Private ID As Long, Customer As Long, Reservation As Long, DocumentName As String, Created As Date, Version As Integer

        Public Sub New(lID As Long, lCustomer As Long, lReservation As Long, lName As String, lDate As Date, lVersion As Integer)
            ID = lID : Customer = lCustomer : Reservation = lReservation : DocumentName = lName : Created = lDate : Version = lVersion
        End Sub
        Public Function getId() As Long
            Return ID
        End Function
        Public Function getVersion() As Integer
            Return Version
        End Function
        Public Function getDocumentName() As String
            Return DocumentName
        End Function
        Public Sub IncreaseVersion()
            Version += 1
        End Sub
    End Class

    ''' <summary>
    ''' The cache file of template lID at version lVersion: GlobalDir/defaultdocuments/ with id and
    ''' version, each padded to eight digits (id 42, version 3 gives 0000004200000003.doc).
    ''' </summary>
    Public Function DefaultDocument(ByVal lID As Long, ByVal lVersion As Integer) As String
        Return IO.Path.Combine(GlobalDir, "defaultdocuments", Strings.Right("00000000" & lID, 8) & Strings.Right("00000000" & lVersion, 8) & ".doc")
    End Function

    ''' <summary>
    ''' Template lID as a Document, with lFile set to its cache file, written from fldletter when it
    ''' is not there yet; Nothing when no such template exists.
    ''' </summary>
    Friend Function GetTemplate(dbconn As ADODB.Connection, lID As Long, ByRef lFile As String) As Document
        Dim rs As ADODB.Recordset = JalveRix.RunSql(dbconn, "SELECT fldlettername,fldlanguageid,fldcategoryid,fldversion,fldletter FROM tbldefaultletters WHERE fldletterid = ?", lID)
        Dim doc As Document = Nothing
        If Not rs.EOF Then
            doc = New Document(lID, rs.Fields("fldlettername").Value, rs.Fields("fldlanguageid").Value, rs.Fields("fldcategoryid").Value, rs.Fields("fldversion").Value)
            lFile = DefaultDocument(lID, doc.getVersion)
            If Not IO.File.Exists(lFile) AndAlso Not IsDBNull(rs.Fields("fldletter").Value) Then IO.File.WriteAllBytes(lFile, rs.Fields("fldletter").Value)
        End If
        rs.Close()
        Return doc
    End Function

    ''' <summary>
    ''' Fills the merge fields in tx with the data of one customer and its reservation, invoice,
    ''' work sheet or mailing-list entry. A field is written as its code or its description
    ''' (frmfieldselector, lstMergefields) between "&lt;&lt;" and "&gt;&gt;" for the first customer
    ''' (lFirst) and between "&lt;2" and "&gt;&gt;" for a second one. lContact is the person
    ''' (tblcustomercontacts.fldindex) whose details fill the customer fields; lMaillist, when set,
    ''' takes name and address from tblmaillist instead of a customer. lClear removes the codes of
    ''' this customer that found no data. Lists are written as lines, so lTable (the first free
    ''' table number of the document) is left as it is.
    ''' </summary>
    Public Sub Mergedocument(dbconn As ADODB.Connection, tx As TextControl, lClear As Boolean, lTable As Integer, lFirst As Boolean, lCustomer As Long, lReservation As Long, lInvoice As Long, lContact As Integer, lSheet As Long, lMaillist As Long)
        Dim v As New Dictionary(Of Long, String)
        v(256) = Format(Now, "dd/MM/yyyy") : v(1494) = Format(Now, "d MMMM yyyy") : v(70) = Format(Now, "dd/MM/yyyy HH:mm")
        If lMaillist > 0 Then
            Fill(v, dbconn, "SELECT fldname c21,fldfirstname1 c22,fldemail1 c32 FROM tblmaillist WHERE fldid = ?", lMaillist)
        ElseIf lCustomer > 0 Then
            Fill(v, dbconn, "SELECT i.fldcustomerid c20,c.fldname c21,c.fldfirstname1 c22,c.fldfirstname2 c1525,c.fldadress c23," &
                 "(SELECT flddescription FROM tblcountry WHERE tblcountry.fldcountry = i.fldcountry) c24,c.fldstate c25,c.fldzipcode c26,c.fldcity c27," &
                 "(SELECT flddescription FROM tblcountry WHERE tblcountry.fldcountry = c.fldnation) c28,i.fldphone1 c29,i.fldfax1 c30,i.fldmobile1 c31," &
                 "i.fldemail1 c32,i.fldtitle c33,c.fldbirthdate c35,c.fldbirthplace c36,i.fldcarid1 c37,c.fldidcard c253,c.fldidgiveby c254," &
                 "c.fldcivilstatus c1526,i.fldextra1 c10001,i.fldextra2 c10002,c.fldprofession c10005,i.fldtva c10006 " &
                 "FROM tblcustomerids i LEFT JOIN tblcustomercontacts c ON c.fldcustomerid = i.fldcustomerid AND c.fldindex = ? WHERE i.fldcustomerid = ?", lContact, lCustomer)
            Fill(v, dbconn, "SELECT trim(concat(fldfirstname1,' ',fldname)) c38,fldname c1533,fldfirstname1 c1534,fldfirstname2 c1535,fldbirthdate c1536," &
                 "fldbirthplace c1537,fldidcard c1538,fldidgiveby c1539,fldadress c1540,fldzipcode c1541,fldcity c1542,fldstate c1543,fldcivilstatus c1546," &
                 "fldprofession c1547 FROM tblcustomercontacts WHERE fldcustomerid = ? AND fldindex = 1", lCustomer)
            Fill(v, dbconn, "SELECT group_concat(trim(concat(fldfirstname1,' ',fldname)) ORDER BY fldindex SEPARATOR '\n') c10 FROM tblcustomercontacts WHERE fldcustomerid = ? AND fldindex > 1", lCustomer)
            Fill(v, dbconn, "SELECT group_concat(trim(concat(fldfirstname1,' ',fldname)) ORDER BY fldindex SEPARATOR '\n') c10010 FROM tblcustomercontacts WHERE fldcustomerid = ?", lCustomer)
        End If
        If lReservation > 0 Then
            Fill(v, dbconn, "SELECT concat(fldyear,', ',fldresnr) c139,fldbegindate c121,fldenddate c122,fldcheckdate c1009,datediff(fldenddate,fldbegindate) c844," &
                 "fldextratext c950,fldadults+fldchild1+fldchild2 c346,fldadults c389,fldchild1+fldchild2 c390,fldpostnumber c10011,fldpaydate1 c911,fldpaydate2 c913 " &
                 "FROM tblreservation WHERE fldreservationid = ?", lReservation)
        End If
        If lInvoice > 0 Then
            Fill(v, dbconn, "SELECT concat(fldinvoiceyear,'/',fldinvoicenumber) c711,t.total c712,fldpayed c713,t.total - fldpayed c714,fldinvoicedate c715,fldpaydate c716 " &
                 "FROM tblinvoice,(SELECT ifnull(sum(fldqty*fldprice),0) total FROM tblinvoicedetail WHERE fldinvoiceid = ?) t WHERE fldinvoiceid = ?", lInvoice, lInvoice)
        End If
        If lSheet > 0 Then
            Fill(v, dbconn, "SELECT fldsheetid c1555,flddate c1556,fldinternal c1561,(SELECT fldusername FROM tblusers WHERE tblusers.flduserid = tblsheet.flduserid) c1562 FROM tblsheet WHERE fldsheetid = ?", lSheet)
        End If
        Fill(v, dbconn, "SELECT fldusername c198,fldalias c1485,flddescription c1486 FROM tblusers WHERE flduserid = ?", CurrentUser)

        Dim prefix As String = IIf(lFirst, "<<", "<2")
        For Each kv As KeyValuePair(Of Long, String) In v
            PutField(tx, prefix & kv.Key & ">>", kv.Value)
            For Each mf As JalveRix.clsLibrary.MergeField In lstMergefields
                If mf.GetID = kv.Key Then PutField(tx, prefix & mf.GetDescription & ">>", kv.Value)
            Next
        Next
        If lClear Then
            For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(tx.Text, Text.RegularExpressions.Regex.Escape(prefix) & "\d+>>")
                PutField(tx, m.Value, "")
            Next
        End If
    End Sub

    ' Reads the row of sql; a column named c<code> gives the text of field <code>.
    Private Sub Fill(v As Dictionary(Of Long, String), dbconn As ADODB.Connection, sql As String, ParamArray values() As Object)
        Dim rs As ADODB.Recordset = JalveRix.RunSql(dbconn, sql, values)
        If Not rs.EOF Then
            For i As Integer = 0 To rs.Fields.Count - 1
                Dim o As Object = rs.Fields(i).Value
                If TypeOf o Is Date Then
                    o = Format(o, "dd/MM/yyyy")
                ElseIf TypeOf o Is Decimal Or TypeOf o Is Double Then
                    o = Format(o, "0.00")
                End If
                v(CLng(rs.Fields(i).Name.Substring(1))) = IIf(IsDBNull(o), "", o).ToString
            Next
        End If
        rs.Close()
    End Sub

    Private Sub PutField(tx As TextControl, code As String, value As String)
        Dim p As Integer = tx.Find(code, 0, FindOptions.NoMessageBox)
        Do While p > -1
            tx.Selection.Text = value
            p = tx.Find(code, p + value.Length, FindOptions.NoMessageBox)
        Loop
    End Sub
End Class
