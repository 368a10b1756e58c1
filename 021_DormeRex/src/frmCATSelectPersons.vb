' Shows a customer's contacts in a checked list and hands the checked contacts' IDs back through
' the public Persons list. setPersons fills the list and must run before the form is shown. OK
' appends to Persons without clearing it, and Cancel empties it. Neither Persons nor the list is
' reset between uses, so reusing the form accumulates entries.
Imports JalveRix

Public Class frmCATSelectPersons
    Public Persons As New List(Of Integer)
    Public ccustomerid As Int64
    Dim mysql As New clMySQL
    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btcancel.Click
        Persons.Clear()
        Me.Hide()
    End Sub

    Public Sub setPersons(ByVal lcustomerid As Int64)
        ccustomerid = lcustomerid
        Dim qry As String = ""
        Dim cn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            cn = mysql.open("", "", "", "", True)
            ' Contacts appear in fldindex order, each displayed as first name followed by surname.
            qry = "select fldname,fldfirstname1,fldbirthdate,fldindex from tblcustomercontacts where fldcustomerid = " & ccustomerid & " order by fldindex;"
            rs = New ADODB.Recordset
            rs.Open(qry, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)
            While Not rs.EOF
                Dim lstitem As New clsLibrary.lstItem(rs.Fields.Item("fldindex").Value, rs.Fields.Item("fldfirstname1").Value & " " & rs.Fields.Item("fldname").Value, "", 0)
                ' The True argument adds every contact already checked, so confirming without
                ' changes selects everyone.
                lstpersons.Items.Add(lstitem, True)
                rs.MoveNext()
            End While
            rs.Close()
            mysql.Close(cn)
        Catch ex As Exception
            ' After a failure, any rows already added stay in the list. The recordset and
            ' connection are closed only if they were actually opened.
            mysql.Errorhandler(ex.Message, ex.ToString, False, qry, 0, False, False)
            If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If cn IsNot Nothing Then mysql.Close(cn)
        End Try

    End Sub


    Private Sub btCreate_Click(sender As Object, e As EventArgs) Handles btok.Click
        Dim li As clsLibrary.lstItem
        For Each li In lstpersons.CheckedItems
            ' Each contact's fldindex value becomes the ID returned to the caller.
            Persons.Add(CInt(li.GetID))
        Next
        Me.Hide()
    End Sub

    Private Sub frmCATSelectPersons_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
