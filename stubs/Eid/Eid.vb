' Stands in for the Belgian eID card reader library. There is no card reader here: the "card" is a
' text file of key=value lines (name, firstname1, firstname2, birthdate, birthplace, adress, zipcode,
' city, sex, nationalnumber, idcard, idgiveby, idvalidtill, chipid). Its path is the reader setting
' ST3(SmartCardReaderName); when that is empty, eid.txt in the presys folder.
Namespace Velsarix_Eid
    Public Class Eid
        Private Shared ReadOnly Fields As String() = {"name", "firstname1", "firstname2", "birthdate", "birthplace", "adress", "zipcode",
            "city", "sex", "nationalnumber", "idcard", "idgiveby", "idvalidtill", "chipid"}

        ''' <summary>Reads the card in the reader; an IOException when there is none.</summary>
        Public Function ReadCard() As Dictionary(Of String, String)
            Dim path As String = JalveRix.clGlobal.ST3(JalveRix.clGlobal.S3.SmartCardReaderName)
            If String.IsNullOrEmpty(path) Then path = IO.Path.Combine(JalveRix.clGlobal.PRESYSFOLDER, "eid.txt")
            If Not IO.File.Exists(path) Then Throw New IO.IOException("Geen kaart in de lezer (" & path & ").")
            Dim card As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each line As String In IO.File.ReadAllLines(path)
                Dim p As Integer = line.IndexOf("="c)
                If p > 0 AndAlso Array.IndexOf(Fields, line.Substring(0, p).Trim.ToLower) >= 0 Then card(line.Substring(0, p).Trim) = line.Substring(p + 1).Trim
            Next
            Return card
        End Function

        ''' <summary>The customer whose main contact carries the card's national number (or name and
        ''' birth date); a new customer made from the card when there is none.</summary>
        Public Function GetCustomerID(ByVal dbconn As ADODB.Connection) As Long
            Dim card = ReadCard()
            Dim rs = Run(dbconn, "select c.fldcustomerid from tblcustomercontacts c join tblcustomerids i on i.fldcustomerid = c.fldcustomerid " &
                "where i.flddeleted = 0 and c.fldindex = 0 and ((c.fldnationalnumber <> '' and c.fldnationalnumber = ?) or (c.fldname = ? and c.fldfirstname1 = ? and c.fldbirthdate = ?)) order by c.fldcustomerid limit 1;",
                Value(card, "nationalnumber"), Value(card, "name"), Value(card, "firstname1"), Value(card, "birthdate"))
            If Not rs.EOF Then Return CLng(rs.Fields("fldcustomerid").Value)
            Run(dbconn, "insert into tblcustomerids (fldcreatedate, fldupdate) values (curdate(), now());")
            Dim id As Long = CLng(Run(dbconn, "select last_insert_id() as id;").Fields("id").Value)
            SaveIDTO(dbconn, id, 0)
            Return id
        End Function

        ''' <summary>Writes the card's data into contact lIndex (0 the customer, 1 the partner, ...) of
        ''' the customer.</summary>
        Public Function SaveIDTO(ByVal dbconn As ADODB.Connection, ByVal lCustomerID As Long, Optional ByVal lIndex As Integer = 0) As Boolean
            Dim card = ReadCard()
            Dim cols As New List(Of String), values As New List(Of Object) From {lCustomerID, lIndex}
            For Each f In Fields
                If card.ContainsKey(f) Then cols.Add("fld" & f) : values.Add(Value(card, f))
            Next
            If cols.Count = 0 Then Return False
            Run(dbconn, "insert into tblcustomercontacts (fldcustomerid, fldindex, " & String.Join(", ", cols) & ") values (?, ?" &
                String.Concat(cols.Select(Function(c) ", ?")) & ") on duplicate key update " &
                String.Join(", ", cols.Select(Function(c) c & " = values(" & c & ")")) & ";", values.ToArray())
            Return True
        End Function

        Private Shared Function Value(card As Dictionary(Of String, String), key As String) As Object
            If Not card.ContainsKey(key) Then Return ""
            If key = "birthdate" Then
                Dim d As Date
                If Date.TryParse(card(key), Globalization.CultureInfo.GetCultureInfo("nl-BE"), Globalization.DateTimeStyles.None, d) Then Return d.Date
                Return Nothing
            End If
            Return card(key)
        End Function

        Private Shared Function Run(cn As ADODB.Connection, sql As String, ParamArray values() As Object) As ADODB.Recordset
            Dim cmd As New ADODB.Command With {.ActiveConnection = cn, .CommandText = sql}
            For Each v In values
                cmd.Parameters.Append(cmd.CreateParameter("", , , , v))
            Next
            Return cmd.Execute()
        End Function
    End Class
End Namespace

Namespace Presys_Eid
    ''' <summary>The same reader under the name 017's menu uses.</summary>
    Public Class Eid
        Inherits Velsarix_Eid.Eid
    End Class
End Namespace
