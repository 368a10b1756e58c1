' Links local cards and customers in a MySQL database with a remote loyalty service that is
' reached through HTTP GET requests. The constructor loads the service user name and password from
' tblcompubonussettings. Every request URL is then built from the gateway setting, those
' credentials, an action name and lettered parameters. Replies are text that XMLdata scans for tag
' contents, and a reply equal to "ERROR" counts as a failed request. Card status and
' card-to-customer links are kept in tblcompubonuscards, which GetCardID refreshes from the
' service, so the point methods call it before they read the local status. LogLookup shares
' LastPosition with XMLdata to walk repeated records in one reply.
Imports JalveRix.clGlobal
Imports ADODB
Public Class Compubonus
    ''' <summary>
    ''' Base address for every request, read from application settings when the instance is created.
    ''' </summary>
    Public ReadOnly CompuBonusGateway As String = My.Settings.compubonusgateway
    ''' <summary>
    ''' Filled by GetCompuBonusSettings from the row with fldid 1. If that row is missing it stays
    ''' empty and is sent empty in every request.
    ''' </summary>
    Private CompuBonusUserName As String = ""
    ''' <summary>
    ''' Filled by GetCompuBonusSettings from the row with fldid 2, and stays empty if that row is
    ''' missing.
    ''' </summary>
    Private CompubonusPassword As String = ""
    ''' <summary>
    ''' One helper per instance. Each method opens its own connection through it and closes it
    ''' again, except SearchCountryID, which works on the caller's connection.
    ''' </summary>
    Private Mysql As New JalveRix.clMySQL

    ''' <summary>
    ''' Scan position shared with the log mode of XMLdata. LogLookup sets it to 1, and each log-mode
    ''' call starts searching there and moves it to the end tag it found, so repeated calls return
    ''' successive records.
    ''' </summary>
    Public LastPosition As Long

    ''' <summary>
    ''' Credentials are loaded here because every request method embeds them in its URL.
    ''' </summary>
    Public Sub New()
        GetCompuBonusSettings()
    End Sub

    ''' <summary>
    ''' Doubles backslashes and escapes single quotes so the value can sit inside a quoted MySQL
    ''' string literal; Nothing becomes an empty string. Backslashes are handled first, otherwise
    ''' the backslash added before a quote would be doubled again. Example: O'Brien becomes
    ''' O\'Brien.
    ''' </summary>
    Private Function SqlEscape(ByVal lValue As String) As String
        If lValue Is Nothing Then Return ""
        Return lValue.Replace("\", "\\").Replace("'", "\'")
    End Function

    ''' <summary>
    ''' Shows the card id from GetCardID, which is 0 when the request failed; the call also updates
    ''' the local status row.
    ''' </summary>
    Public Sub ShowCardID(ByVal Cardnumber As String)
        MessageBox.Show(GetCardID(Cardnumber), "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Shows the service customer id, or 0 when the request fails or the reply has no C_CustomerId.
    ''' </summary>
    Public Sub ShowCustomerid(ByVal Cardnumber As String)
        MessageBox.Show(GetCustomerID(Cardnumber), "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return
    End Sub

    ''' <summary>
    ''' Sends GetCardInfo for the card and returns the number inside C_CustomerId. Val turns missing
    ''' or non-numeric text into 0, so 0 stands both for a failed request and for no customer.
    ''' </summary>
    Public Function GetCustomerID(ByVal Cardnumber As String) As Long
        Dim lXmlRequest As String = CompuBonusGateway & "?usr=" & CompuBonusUserName & "&pwd=" & CompubonusPassword & "&action=GetCardInfo&a=" & Cardnumber
        Dim Web As New JalveRix.clCommon
        Dim Result As String
        GetCustomerID = 0
        'get the compubonus customer id attached to the card
        Result = Web.DoWebRequest(lXmlRequest)

        If Result <> "ERROR" Then
            GetCustomerID = Val(XMLdata("C_CustomerId", Result))
        End If
    End Function

    ''' <summary>
    ''' Reads two settings rows over one connection: fldid 1 gives the user name and fldid 2 the
    ''' password. A missing row leaves that field unchanged.
    ''' </summary>
    Public Sub GetCompuBonusSettings()
        Dim dbconn As Connection
        Dim rs As New Recordset
        Dim lCustomerExist As Boolean

        dbconn = Mysql.open()
        rs.Open(" SELECT fldvalue from tblcompubonussettings WHERE fldid = 1;", dbconn)
        lCustomerExist = Not rs.EOF
        If lCustomerExist Then
            CompuBonusUserName = CStr(rs.Fields("fldvalue").Value)
        End If
        rs.Close()

        ' A fresh Recordset is used for the second query once the first is closed.
        rs = New Recordset
        rs.Open(" SELECT fldvalue from tblcompubonussettings WHERE fldid = 2;", dbconn)
        lCustomerExist = Not rs.EOF
        If lCustomerExist Then
            CompubonusPassword = CStr(rs.Fields("fldvalue").Value)
        End If
        rs.Close()
        Mysql.Close(dbconn)
    End Sub

    ''' <summary>
    ''' Sends GetCardInfo and returns the number in C_id, or 0 when the request fails. It also
    ''' copies C_Status from the reply into fldstatus of the local card row. AddPoints and
    ''' RedeemPoints rely on this, because they read fldstatus right after calling it.
    ''' </summary>
    Public Function GetCardID(ByVal Cardnumber As String) As Long
        Dim lXmlRequest As String = CompuBonusGateway & "?usr=" & CompuBonusUserName & "&pwd=" & CompubonusPassword & "&action=GetCardInfo&a=" & Cardnumber
        Dim Web As New JalveRix.clCommon
        Dim Result As String
        Dim cardstatus As Integer

        Dim dbconn2 As Connection

        GetCardID = 0
        'get the compubonus card id
        Result = Web.DoWebRequest(lXmlRequest)

        If Result <> "ERROR" Then
            GetCardID = Val(XMLdata("C_id", Result))
            ' A missing C_Status gives 0 through Val, and that 0 is then written as the local
            ' status.
            cardstatus = Val(XMLdata("C_Status", Result))

            dbconn2 = Mysql.open()
            ' Only a row whose fldcardnumber matches exactly is updated; if the card has no local
            ' row nothing changes.
            dbconn2.Execute("UPDATE tblcompubonuscards SET fldstatus = " & cardstatus & " WHERE fldcardnumber = '" & SqlEscape(Cardnumber) & "';")
            Mysql.Close(dbconn2)
        End If

    End Function

    ''' <summary>
    ''' Returns the text between the first opening tag named lValue and the next closing tag,
    ''' matched without regard to case. An absent tag, or an end tag that is not found after the
    ''' start, gives an empty string. Example: lValue C_id in "&lt;C_id&gt;42&lt;/C_id&gt;" finds
    ''' the start at 1 and the end tag at 9, so Mid takes 2 characters from position 7, which is
    ''' "42".
    ''' </summary>
    Public Function XMLdata(ByVal lValue As String, ByVal XML As String, Optional ByVal blnLoglookup As Boolean = False) As String
        Dim currentpos As Integer
        Dim endpos As Integer
        Dim result As String = ""
        Dim linkedvalue As String
        Dim linkedvalueEnd As String
        ' In log mode the opening tag is matched without its closing bracket. The result then
        ' starts right after the tag name and keeps any attributes and the '>' ahead of the nested
        ' fields. Callers parse those nested tags in normal mode.
        If Not blnLoglookup Then
            linkedvalue = "<" & lValue & ">"
        Else
            linkedvalue = "<" & lValue
        End If
        linkedvalueEnd = "</" & lValue & ">"

        If Not blnLoglookup Then
            currentpos = InStr(1, XML, linkedvalue, CompareMethod.Text)
        Else
            ' Log mode starts at LastPosition instead of the beginning, so the caller must first
            ' set LastPosition to at least 1.
            currentpos = InStr(LastPosition, XML, linkedvalue, CompareMethod.Text)
        End If
        If currentpos > 0 Then
            endpos = InStr(currentpos, XML, linkedvalueEnd, CompareMethod.Text)
            ' Set in both modes whenever the opening tag is found, not only in log mode.
            LastPosition = endpos 'bewaar het laatste deel dat werd gevonden voor de loglookup
            If currentpos < endpos Then
                result = Mid(XML, currentpos + Len(linkedvalue), endpos - (currentpos + Len(linkedvalue)))
            End If
        End If
        XMLdata = result
        Return XMLdata
    End Function


    ''' <summary>
    ''' Rounds the amount to two decimals and formats it with a dot. It then refreshes the card
    ''' through GetCardID and reads the local status. A blocked status, or a card with no local row,
    ''' which keeps the default status 3, only shows a message. Otherwise AddPointsMulti is sent.
    ''' The result is True only when the reply is not ERROR and its Msg element is empty.
    ''' </summary>
    Public Function AddPoints(ByVal Cardnumber As String, ByVal lAmount As Double, Optional ByVal lDescription As String = "Add") As Boolean
        AddPoints = False
        Try

            Dim lCardID As Long
            Dim dbconn As Connection
            Dim lAmount2 As Double
            Dim lStrAmount As String
            Dim rs As Recordset
            Dim cardStatus As Long = 3

            ' Str always uses a dot and puts a leading space before non-negative numbers, which
            ' Trim removes. Example: 0.5 gives " .5", then ".5", and is prefixed below to "0.5";
            ' 12 becomes "12.00". A value such as 12.5 stays "12.5", because only RedeemPoints
            ' pads it.
            lAmount2 = CDbl((Math.Round(lAmount, 2)))
            lStrAmount = Trim(Str(lAmount2))

            If Left(lStrAmount, 1) = "." Then
                lStrAmount = "0" & lStrAmount
            End If
            If InStr(1, lStrAmount, ".") = 0 Then
                lStrAmount = lStrAmount & ".00"
            Else
            End If

            ' Must run before the status query, because it writes the service's current status
            ' into the row that is read next.
            lCardID = GetCardID(Cardnumber)

            dbconn = Mysql.open()
            rs = New Recordset
            rs.Open(" SELECT fldstatus FROM tblcompubonuscards WHERE fldcardnumber = '" & SqlEscape(Cardnumber) & "';", dbconn)
            If Not rs.EOF Then
                cardStatus = rs.Fields("fldstatus").Value
            End If
            rs.Close()
            rs = Nothing
            Mysql.Close(dbconn)

            Select Case cardStatus
                Case "3" 'blocked
                    MsgBox(IIf(_ML, _TL(433), "Kaartnummer ") & Cardnumber & IIf(_ML, _TL(434), " is geblokkeerd!"), MsgBoxStyle.Information, "CompuBonus")
                Case Else
                    If lCardID <> 0 Then
                        Dim lXmlRequest As String
                        ' Parameter b is three parts joined with Chr(164): the literal 1, the
                        ' description and the formatted amount, for example 1, Add and 12.00.
                        ' Description and amount go into the URL exactly as they are.
                        lXmlRequest = CompuBonusGateway & "?usr=" & CompuBonusUserName & "&pwd=" & CompubonusPassword & "&action=AddPointsMulti&a=" & lCardID & "&b=1" & Chr(164) & lDescription & Chr(164) & lStrAmount
                        Dim Web As New JalveRix.clWeb
                        Dim Result As String
                        Result = Web.GETResult(lXmlRequest)
                        If Result <> "ERROR" Then
                            ' An empty Msg is taken as success; any text in Msg makes the call
                            ' return False.
                            If XMLdata("Msg", Result) = "" Then
                                AddPoints = True
                            End If
                        End If
                    Else

                        MsgBox(IIf(_ML, _TL(433), "Kaartnummer ") & Cardnumber & IIf(_ML, _TL(435), " bestaat niet in het compubonus systeem!"), MsgBoxStyle.Information, "CompuBonus")
                    End If
            End Select

        Catch ex As Exception
            ' Any exception is passed to the error handler, and the function then returns False.
            Mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Same flow as AddPoints, but it uses RedeemPointsMulti, passes the amount through Single and
    ''' always pads it to two decimals.
    ''' </summary>
    Public Function RedeemPoints(ByVal Cardnumber As String, ByVal lAmount As Double, Optional ByVal lDescription As String = "Redeem") As Boolean
        RedeemPoints = False
        Try

            Dim lCardID As Long
            Dim dbconn As Connection
            Dim lAmount2 As Single = 0
            Dim lStrAmount As String
            Dim rs As Recordset
            ' Defaults to 3, so a card without a local row takes the blocked branch.
            Dim cardStatus As Integer = 3

            lAmount2 = CSng(Math.Round(lAmount, 2))
            lStrAmount = Trim(Str(lAmount2))

            If Left(lStrAmount, 1) = "." Then
                lStrAmount = "0" & lStrAmount
            End If
            If InStr(1, lStrAmount, ".") = 0 Then
                lStrAmount = lStrAmount & ".00"
            Else
                ' Appends zeros until the dot is third from the end. Example: "12.5" has "2" in
                ' that place, so it becomes "12.50", where the third-last character is the dot.
                Do While Mid(lStrAmount, Len(lStrAmount) - 2, 1) <> "."
                    lStrAmount = lStrAmount & "0"
                Loop
            End If

            lCardID = GetCardID(Cardnumber)

            dbconn = Mysql.open()
            rs = New Recordset
            rs.Open(" SELECT fldstatus FROM tblcompubonuscards WHERE fldcardnumber = '" & SqlEscape(Cardnumber) & "';", dbconn)
            If Not rs.EOF Then
                cardStatus = rs.Fields("fldstatus").Value
            End If
            rs.Close()
            rs = Nothing
            Mysql.Close(dbconn)

            Select Case cardStatus
                Case 3 'blocked
                    MsgBox(IIf(_ML, _TL(433), "Kaartnummer ") & Cardnumber & IIf(_ML, _TL(434), " is geblokkeerd!"), MsgBoxStyle.Information, "CompuBonus")
                Case Else
                    If lCardID <> 0 Then
                        Dim lXmlRequest As String
                        lXmlRequest = CompuBonusGateway & "?usr=" & CompuBonusUserName & "&pwd=" & CompubonusPassword & "&action=RedeemPointsMulti&a=" & lCardID & "&b=1" & Chr(164) & lDescription & Chr(164) & lStrAmount
                        Dim Web As New JalveRix.clWeb
                        Dim Result As String
                        Result = Web.GETResult(lXmlRequest)
                        If Result <> "ERROR" Then
                            If XMLdata("Msg", Result) = "" Then
                                RedeemPoints = True
                            End If
                        End If
                    Else
                        MsgBox(IIf(_ML, _TL(433), "Kaart ") & Cardnumber & IIf(_ML, _TL(435), " bestaat niet in het compuBonus systeem!"), MsgBoxStyle.Information, "CompuBonus")
                    End If
            End Select

        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Finds the service customer from the card, requests that customer's LogLookup, and fills a
    ''' new grid form with one row per L_id record. Records are first split out with XMLdata in log
    ''' mode, and each record's fields are then read in normal mode. The form is shown as an MDI
    ''' child of Mainform.
    ''' </summary>
    Public Sub LogLookup(ByVal Cardnumber As String)
        Dim LookUpResult() As String
        ReDim LookUpResult(0)
        Dim lCustomerID As Long
        Dim Amount As String
        Dim CardNr As String
        Dim BalanceBefore As String
        Dim BalanceAfter As String
        Dim [Type] As String
        Dim Fromdate As String
        Dim TempDate As Date
        Dim DescriptionLog As String

        Dim lXmlRequest As String
        Dim Web As JalveRix.clCommon
        Dim Result As String


        ' If the card lookup fails, customer id 0 is sent and whatever comes back is parsed as it
        ' is.
        lCustomerID = GetCustomerID(Cardnumber)
        lXmlRequest = CompuBonusGateway & "?usr=" & CompuBonusUserName & "&pwd=" & CompubonusPassword & "&action=LogLookup&a=" & lCustomerID
        Web = New JalveRix.clCommon
        Result = Web.DoWebRequest(lXmlRequest)

        ' Required before the log-mode scan, which starts searching at LastPosition.
        LastPosition = 1

        Dim frmLookup As frmCompuBonusLog = New frmCompuBonusLog 'maken van instantie
        ' Redraw stays off while rows are added and is switched back on after the columns are
        ' sized.
        frmLookup.vsLookUP.Redraw = False
        ' Leaves only the header row. Header texts go into columns 1 to 8, and column 0 stays
        ' empty, as it does in each data row because of the leading tab.
        frmLookup.vsLookUP.Rows.Count = 1
        frmLookup.vsLookUP(0, 1) = IIf(_ML, _TL(436), "Datum")
        frmLookup.vsLookUP(0, 2) = IIf(_ML, _TL(437), "Kaartnummer")
        frmLookup.vsLookUP(0, 3) = IIf(_ML, _TL(438), "Transactie door")
        frmLookup.vsLookUP(0, 4) = IIf(_ML, _TL(439), "Transactie Type")
        frmLookup.vsLookUP(0, 5) = IIf(_ML, _TL(440), "Punten")
        frmLookup.vsLookUP(0, 6) = IIf(_ML, _TL(441), "Omschrijving")
        frmLookup.vsLookUP(0, 7) = IIf(_ML, _TL(442), "Balance voor")
        frmLookup.vsLookUP(0, 8) = IIf(_ML, _TL(443), "Balance na")
        Application.DoEvents()

        'de eerste waarden ophalen
        Dim lIDstr As String = "start"

        Dim LookUpresultdate As String
        ' Each pass grows the array by one and stores the next L_id block. An empty block ends the
        ' loop and is removed again. Slot 0 is never filled, so the records sit at 1 to UBound.
        Do Until lIDstr = ""
            'Telkens moet de array een stuk groter worden omdat je anders steeds dezelfde data vindt
            ReDim Preserve LookUpResult(UBound(LookUpResult) + 1)
            LookUpResult(UBound(LookUpResult)) = XMLdata("L_id", Result, True)
            'voorwaarde dat wanneer een lookupresult niets bevat geen waarde aan array wordt toegevoegd
            If Len(LookUpResult(UBound(LookUpResult))) = 0 Then
                ReDim Preserve LookUpResult(UBound(LookUpResult) - 1)
                Exit Do
            End If
        Loop

        ' With no L_id record UBound is 0 and the body never runs, so only the header is shown.
        For i As Integer = 1 To UBound(LookUpResult)
            'from date
            LookUpresultdate = XMLdata("L_Dato", LookUpResult(i))
            ' A numeric L_Dato is read as an OLE Automation date and shown in the short date
            ' format; any other text is shown as received.
            If IsNumeric(LookUpresultdate) Then
                TempDate = Date.FromOADate(LookUpresultdate)
                LookUpresultdate = TempDate.ToShortDateString
            End If

            CardNr = XMLdata("L_CardNr", LookUpResult(i))

            ' Column 3 gets L_IssuedBy and column 4 gets L_TransType, in the order of the headers.
            [Type] = XMLdata("L_IssuedBy", LookUpResult(i))
            Fromdate = XMLdata("L_TransType", LookUpResult(i))

            Amount = XMLdata("L_Amount", LookUpResult(i))
            DescriptionLog = XMLdata("L_Description", LookUpResult(i))
            BalanceBefore = XMLdata("L_BalanceBefore", LookUpResult(i))
            BalanceAfter = XMLdata("L_BalanceAfter", LookUpResult(i))
            'add the data to the lookup grid
            frmLookup.vsLookUP.AddItem(vbTab & LookUpresultdate & vbTab & CardNr & vbTab & [Type] & vbTab & Fromdate & vbTab & Amount & vbTab & DescriptionLog & vbTab & BalanceBefore & vbTab & BalanceAfter)
        Next i


        frmLookup.vsLookUP.AutoSizeCols(1) 'probeer de kollommen helemaal passend te maken
        frmLookup.vsLookUP.Redraw = True

        frmLookup.MdiParent = Mainform
        frmLookup.Show()
    End Sub


    ''' <summary>
    ''' Registers a card with the service and links it locally to lCustomerid. It first reuses the
    ''' service customer of an existing card of that customer, then runs CardLookup. Only the ErrMsg
    ''' "Card not found!" leads on to CreateNewCard. On success it inserts the local link and, for a
    ''' new service customer, sends the local customer's details through EditCustomerInfo. It
    ''' returns True once the card is created and linked, whatever the detail update returns.
    ''' </summary>
    Public Function CreateNewCard(ByVal lCardnumber As String, ByVal lCustomerid As Long) As Boolean
        Dim lCompuBonusCustomerid As String = ""
        Dim lCardid As String = ""
        Dim lCardExist As String
        Dim lCompuBonusPortal As String = ""
        Dim lCustomerid2 As String = ""
        Dim lNewCustomer As Boolean
        Dim Result As String
        CreateNewCard = False
        lCompuBonusCustomerid = "0"

        ' This connection stays open across all the web requests below and is closed just before
        ' returning.
        Dim dbconn As Connection = Mysql.open()
        Dim rs As New Recordset
        ' When the customer has several cards, only the first row returned is used.
        rs.Open(" SELECT fldcardnumber from tblcompubonuscards WHERE fldcustomerid = " & lCustomerid & ";", dbconn)
        Dim lCustomerExist As Boolean = Not rs.EOF
        If lCustomerExist Then
            ' The service customer is looked up by the customer's existing card. The Long result
            ' is turned into text, so a failed lookup gives "0" and the card is then created for
            ' a new service customer.
            lCompuBonusCustomerid = GetCustomerID(rs.Fields("fldcardnumber").Value)
        End If
        rs.Close()
        rs = Nothing

        Dim lXmlRequest As String = CompuBonusGateway & "?usr=" & CompuBonusUserName & "&pwd=" & CompubonusPassword & "&action=CardLookup&a=" & lCardnumber
        Dim Web As New JalveRix.clCommon
        Dim Result2 As String
        Result2 = Web.DoWebRequest(lXmlRequest)
        lCardExist = ""
        If Result2 <> "ERROR" Then
            lCardExist = XMLdata("ErrMsg", Result2)
        Else
            MsgBox("Error 'CardLookUp' function!! " & vbLf & vbLf & Result2, MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
        End If

        ' An empty ErrMsg, a different message or a failed lookup all leave lCardExist unequal to
        ' "Card not found!", and all end in the already-exists message.
        If lCardExist = "Card not found!" Then
            MsgBox("kaart bestaat niet", MsgBoxStyle.Critical, "COMPUBONUS")

            'Initialisatie 
            If lCompuBonusCustomerid = "0" Then
                ' b=new asks for a new service customer; the other branch passes the customer id
                ' found through the existing card.
                lXmlRequest = CompuBonusGateway & "?usr=" & CompuBonusUserName & "&pwd=" & CompubonusPassword & "&action=CreateNewCard&a=" & lCardnumber & "&b=new&c=1"
                lNewCustomer = True
            Else
                lXmlRequest = CompuBonusGateway & "?usr=" & CompuBonusUserName & "&pwd=" & CompubonusPassword & "&action=CreateNewCard&a=" & lCardnumber & "&b=" & lCompuBonusCustomerid & "&c=1"
                lNewCustomer = False
            End If

            Result = Web.DoWebRequest(lXmlRequest)
            If Result <> "ERROR" Then
                ' Each field stays empty when its tag is absent from the reply.
                lCardid = XMLdata("O_CardId", Result)
                lCompuBonusCustomerid = XMLdata("O_CustId", Result)
                lCompuBonusPortal = XMLdata("O_Portal", Result)
            End If

            ' A failed request, or a reply without O_CustId (an error reply), counts as failure.
            If Result <> "ERROR" AndAlso Val(lCompuBonusCustomerid) <> 0 Then
                'customer exist
                CreateNewCard = True
                'toevoegen vd kaartnummer
                dbconn.Execute("INSERT INTO tblcompubonuscards (fldcardnumber,fldcustomerid) VALUES ('" & SqlEscape(lCardnumber) & "'," & lCustomerid & ");")

                ' Only a new service customer gets its details sent; for an existing one the card
                ' is just added.
                If lNewCustomer Then
                    'als customer niet bestaat, customer aanmaken
                    rs = New Recordset
                    ' Country is sent as its short name from tblcountry. Contact fields come from
                    ' the contact with fldindex 0, and the LEFT JOIN keeps the customer row even
                    ' without such a contact, with those fields then null.
                    rs.Open(" SELECT tblcustomercontacts.fldfirstname1, tblcustomercontacts.fldname,tblcustomercontacts.fldadress,tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity,(SELECT fldshortname from tblcountry where tblcustomerids.fldcountry = tblcountry.fldcountry) as country,tblcustomerids.fldemail1,tblcustomerids.fldphone1,tblcustomerids.fldfax1 from tblcustomerids LEFT JOIN tblcustomercontacts on tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 where tblcustomerids.fldcustomerid = " & lCustomerid & ";", dbconn)
                    If Not (rs.EOF) Then
                        ' Parameters c to k carry first name, name, address, zip code, city,
                        ' country, email, phone and fax. Values are placed in the URL as they are.
                        lXmlRequest = CompuBonusGateway & "?usr=" & CompuBonusUserName & "&pwd=" & CompubonusPassword & _
                                      "&action=EditCustomerInfo&a=" & lCardid & _
                                      "&b=" & lCompuBonusCustomerid & _
                                      "&c=" & rs.Fields("fldfirstname1").Value & _
                                      "&d=" & rs.Fields("fldname").Value & _
                                      "&e=" & rs.Fields("fldadress").Value & _
                                      "&f=" & rs.Fields("fldzipcode").Value & _
                                      "&g=" & rs.Fields("fldcity").Value & _
                                      "&h=" & rs.Fields("country").Value & _
                                      "&i=" & rs.Fields("fldemail1").Value & _
                                      "&j=" & rs.Fields("fldphone1").Value & _
                                      "&k=" & rs.Fields("fldfax1").Value & _
                                      "&l=&m=&n=&o=1,2,3,4"
                    End If

                    rs.Close()
                    rs = Nothing
                    Result = Web.DoWebRequest(lXmlRequest)
                    If Result <> "ERROR" Then
                        lCustomerid2 = XMLdata("I_CustomerId", Result)
                    End If
                End If
            Else
                MsgBox(IIf(_ML, _TL(444), "Ongedefiniëerde fout bij het toevoegen van de kaart aan het CompuBonus systeem!") & vbLf & vbLf & Result, MsgBoxStyle.Information, "CompuBonus")
            End If
        Else
            MsgBox(IIf(_ML, _TL(445), "deze kaart bestaat reeds in het Compubonus systeem!") & vbLf & IIf(_ML, _TL(446), "Bijgevolg kan ze niet toegevoegd worden.") & vbLf & IIf(_ML, _TL(447), "Ongeldige kaart!!!"), MsgBoxStyle.Information, "CompuBonus")
        End If
        Mysql.Close(dbconn)
        Return CreateNewCard

    End Function


    ''' <summary>
    ''' Reads the card owner's details from the service and returns a local customer id. That is an
    ''' existing customer whose index-0 contact has exactly the same last and first name, or else a
    ''' new customer filled from the card. It returns 0 when the request fails or the card has no
    ''' last name.
    ''' </summary>
    Public Function ReadCustomerFromCard(ByVal lCard As String) As Long
        Dim lCustomerID As Long = 0
        'new customerid
        Dim lCompubonusCustomerid As String
        Dim lFirstName As String
        Dim lLastName As String
        Dim lAdress As String
        Dim lZipCode As String
        Dim lCity As String
        Dim lPhone As String
        Dim lFax As String
        Dim lCountry As String
        Dim lEmail As String

        Dim lXmlRequest As String = CompuBonusGateway & "?usr=" & CompuBonusUserName & "&pwd=" & CompubonusPassword & "&action=GetCardInfo&a=" & lCard
        Dim Web As New JalveRix.clCommon
        Dim lResult As String = Web.DoWebRequest(lXmlRequest)
        If lResult <> "ERROR" Then
            lCompubonusCustomerid = XMLdata("C_CustomerId", lResult)

            lFirstName = XMLdata("K_Firstname", lResult)
            lLastName = XMLdata("K_Lastname", lResult)
            lAdress = XMLdata("K_Adress", lResult)
            lZipCode = XMLdata("K_Zipcode", lResult)
            lCity = XMLdata("K_City", lResult)
            lPhone = XMLdata("K_Phone", lResult)
            lFax = XMLdata("K_Fax", lResult)
            lCountry = XMLdata("K_country", lResult)
            lEmail = XMLdata("K_Email", lResult)

            ' Without a last name nothing is looked up or created, and 0 is returned.
            If Len(lLastName) > 0 Then
                Dim dbconn As Connection = Mysql.open()
                Dim rs As New Recordset
                ' When several customers share the name, only the first row returned is taken.
                rs.Open(" SELECT fldcustomerid from tblcustomercontacts WHERE fldname = '" & SqlEscape(lLastName) & "' AND fldfirstname1 = '" & SqlEscape(lFirstName) & "' AND fldindex = 0;", dbconn)
                If Not rs.EOF Then
                    lCustomerID = rs.Fields("fldcustomerid").Value
                End If
                rs.Close()
                rs = Nothing
                'if the customer does not exist yet
                If lCustomerID = 0 Then
                    Dim lQuery As String
                    '**************************************************************
                    'Add the new customer
                    '**************************************************************
                    lQuery = ""
                    If lCustomerID = 0 Then
                        ' Inserts a row with id 0 and then reads back the generated key through
                        ' GetInsertID. The contact row must use that key, so the order of these
                        ' steps matters.
                        lQuery = "insert into tblcustomerids (fldcustomerid,fldupdate,fldcreatedate)values(" & lCustomerID & ",now(),now());"
                        dbconn.Execute(lQuery)
                        lCustomerID = Mysql.GetInsertID(dbconn)
                        ' A placeholder contact at fldindex 0 is created so the update below,
                        ' which targets fldindex 0, has a row to change.
                        dbconn.Execute("insert into tblcustomercontacts (fldcustomerid,fldindex,fldname)values(" & lCustomerID & ",0,'new customer');")
                    End If
                    '**************************************************************
                    '**************************************************************
                    'Fill in the new customer with the data from the card
                    '**************************************************************
                    lQuery = " update tblcustomerids "
                    ' Type, language, advertising and society are set to 0 and mailing to 1;
                    ' flduserid takes the current global user.
                    lQuery &= " set tblcustomerids.fldtypecustomer = " & 0
                    lQuery &= ",tblcustomerids.fldlanguage = " & 0
                    lQuery &= ",tblcustomerids.fldphone1 = '" & SqlEscape(lPhone) & "'"
                    lQuery &= ",tblcustomerids.fldfax1 = '" & SqlEscape(lFax) & "'"
                    lQuery &= ",tblcustomerids.fldemail1 = '" & SqlEscape(lEmail) & "'"
                    lQuery &= ",tblcustomerids.fldreclame = " & 0
                    lQuery &= ",tblcustomerids.fldsociety = 0 "
                    lQuery &= ",tblcustomerids.fldupdate = now()"
                    lQuery &= ",tblcustomerids.flduserid = " & CurrentUser
                    ' SearchCountryID maps the card's ISO country code to a local id and falls
                    ' back to a fixed id when nothing matches; it runs on the same open
                    ' connection.
                    lQuery &= ",tblcustomerids.fldcountry = " & SearchCountryID(dbconn, lCountry)
                    lQuery &= ",tblcustomerids.fldmailing = 1 "
                    lQuery &= " where tblcustomerids.fldcustomerid = " & lCustomerID & ";"
                    dbconn.Execute(lQuery)

                    '**************************************************************
                    '**************************************************************
                    'update the contact of the customer
                    '**************************************************************
                    lQuery = "update tblcustomercontacts "
                    lQuery &= "SET tblcustomercontacts.fldname = '" & SqlEscape(lLastName) & "'"
                    lQuery &= ",tblcustomercontacts.fldfirstname1 = '" & SqlEscape(lFirstName) & "'"
                    lQuery &= ",tblcustomercontacts.fldadress = '" & SqlEscape(lAdress) & "'"
                    lQuery &= ",tblcustomercontacts.fldzipcode = '" & SqlEscape(lZipCode) & "'"
                    lQuery &= ",tblcustomercontacts.fldcity = '" & SqlEscape(lCity) & "'"
                    ' Nationality repeats the same country lookup.
                    lQuery &= ",tblcustomercontacts.fldnation = " & SearchCountryID(dbconn, lCountry)
                    lQuery &= ",tblcustomercontacts.fldbirthdate = null "
                    lQuery &= ",tblcustomercontacts.fldsex = 0"
                    lQuery &= " where tblcustomercontacts.fldcustomerid = " & lCustomerID & " and tblcustomercontacts.fldindex = 0;"
                    dbconn.Execute(lQuery)
                    '**************************************************************
                End If
                ' Closed only inside the last-name branch, where the connection was opened.
                Mysql.Close(dbconn)
            End If
        Else
            'card not found

        End If
        Return lCustomerID
    End Function

    ''' <summary>
    ''' Looks up the local country id by fldiso on the caller's connection and leaves that
    ''' connection open. On an exception it returns 0, the default of the Long result.
    ''' </summary>
    Public Function SearchCountryID(ByVal dbconn As ADODB.Connection, ByVal lcountry As String) As Long
        Try
            Dim rs As New Recordset
            rs.Open(" SELECT fldcountry from tblcountry where fldiso = '" & SqlEscape(lcountry) & "';", dbconn)
            If Not rs.EOF Then
                SearchCountryID = CLng(rs.Fields("fldcountry").Value)
            Else
                SearchCountryID = 31 'belgie
            End If
            rs.Close()
        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Writes the card-to-customer link with REPLACE INTO, so in MySQL a row with a matching unique
    ''' key is replaced instead of raising a duplicate error. Returns True once the statement has
    ''' run.
    ''' </summary>
    Public Function StoreCard(ByVal lCardnumber As String, ByVal lCustomerid As Long) As Boolean
        StoreCard = False
        Try
            Dim dbconn As Connection = Mysql.open()
            dbconn.Execute(" REPLACE INTO tblcompubonuscards (fldcardnumber,fldcustomerid) VALUES ('" & SqlEscape(lCardnumber) & "'," & lCustomerid & ");")
            StoreCard = True
            Mysql.Close(dbconn)
        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Removes only the local link; no request goes to the service. Returns True even when no row
    ''' matched.
    ''' </summary>
    Public Function DeleteCard(ByVal lCardnumber As String) As Boolean
        DeleteCard = False
        Try
            Dim dbconn As Connection = Mysql.open()
            dbconn.Execute(" DELETE FROM tblcompubonuscards WHERE fldcardnumber = '" & SqlEscape(lCardnumber) & "';")
            DeleteCard = True
            Mysql.Close(dbconn)
        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Counts the customer's local card rows and returns True when there is at least one; any
    ''' exception gives False.
    ''' </summary>
    Public Function CustomerHasCards(ByVal lcustomerid As Long) As Boolean
        CustomerHasCards = False
        Try
            Dim dbconn As Connection = Mysql.open()
            Dim rs As New Recordset
            rs.Open("select count(fldcardnumber) from tblcompubonuscards where fldcustomerid = " & lcustomerid & ";", dbconn)
            If rs.Fields(0).Value > 0 Then
                CustomerHasCards = True
            End If
            rs.Close()
            Mysql.Close(dbconn)
        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString, True, "Customerid = region", lcustomerid)
        End Try
    End Function
    ''' <summary>
    ''' Removes every local card row of the customer. Returns True after the statement and False on
    ''' an exception.
    ''' </summary>
    Public Function DeleteCardsFromCustomer(ByVal lCustomerid As Long) As Boolean
        Try
            Dim dbconn As Connection = Mysql.open()
            dbconn.Execute(" DELETE FROM tblcompubonuscards WHERE fldcustomerid = " & lCustomerid & ";")
            DeleteCardsFromCustomer = True
            Mysql.Close(dbconn)
        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Gets the service card id through GetCardID, which also refreshes the local status before the
    ''' block request, then sends BlockCard with the reason as given. Returns True only when the
    ''' reply's Msg is exactly b.l.o.c.k.e.d. A reply of ERROR has no Msg tag, so it gives False.
    ''' </summary>
    Public Function BlockCard(ByVal lCardnumber As String, Optional ByVal Reason As String = "") As Boolean
        BlockCard = False

        Try
            Dim lCardid As Long
            lCardid = GetCardID(lCardnumber)

            Dim lXmlRequest As String = CompuBonusGateway & "?usr=" & CompuBonusUserName & "&pwd=" & CompubonusPassword & "&action=BlockCard&a=" & lCardid & "&b=" & Reason
            Dim Web As New JalveRix.clCommon
            Dim Result As String
            Result = Web.DoWebRequest(lXmlRequest)
            Dim Msg As String = XMLdata("Msg", Result)
            If Msg = "b.l.o.c.k.e.d" Then
                BlockCard = True
            End If
        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Mirrors BlockCard with the UnBlockCard action and succeeds only on the Msg text
    ''' u.n.b.l.o.c.k.e.d.
    ''' </summary>
    Public Function UnblockCard(ByVal lCardnumber As String, Optional ByVal Reason As String = "") As Boolean
        UnblockCard = False

        Try
            Dim lCardid As Long
            lCardid = GetCardID(lCardnumber)

            Dim lXmlRequest As String = CompuBonusGateway & "?usr=" & CompuBonusUserName & "&pwd=" & CompubonusPassword & "&action=UnBlockCard&a=" & lCardid & "&b=" & Reason
            Dim Web As New JalveRix.clCommon
            Dim Result As String
            Result = Web.DoWebRequest(lXmlRequest)

            Dim Msg As String = XMLdata("Msg", Result)
            If Msg = "u.n.b.l.o.c.k.e.d" Then
                UnblockCard = True
            End If
        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
        End Try

        Return UnblockCard
    End Function


    ''' <summary>
    ''' Picks one card for the customer from the number of local card rows. Exactly one card is
    ''' returned directly. None prompts through GetCompuBonusCard when AskCard is set, and more than
    ''' one opens a selection dialog. The result is upper-cased, and it is empty when nothing was
    ''' chosen or an error occurred.
    ''' </summary>
    Public Function SelectCardFromCustomer(ByVal lCustomerid As Long, Optional ByVal AskCard As Boolean = True) As String
        Dim lCardnumber As String = ""
        Try
            Dim dbconn As Connection = Mysql.open()
            Dim rs As New Recordset
            Dim lQty As Integer

            rs.Open(" SELECT Count(fldcardnumber) as QTY from tblcompubonuscards WHERE fldcustomerid = " & lCustomerid & ";", dbconn)
            If Not rs.EOF Then
                lQty = CInt(rs.Fields("QTY").Value)
            End If
            rs.Close()
            rs = Nothing
            'first check:customer has only 1 card
            If lQty = 1 Then
                'when customer has only one card
                rs = New Recordset
                rs.Open(" SELECT fldcardnumber FROM tblcompubonuscards WHERE fldcustomerid = " & lCustomerid & ";", dbconn)
                If Not rs.EOF Then
                    lCardnumber = CStr(rs.Fields("fldcardnumber").Value)
                End If
                rs.Close()

            End If
            Mysql.Close(dbconn)

            If lQty = 0 Then
                If AskCard Then   'second check: ask for the card when AskCard is set
                    ' Runs after the connection is closed, so no connection is held while the user
                    ' types.
                    lCardnumber = GetCompuBonusCard()
                End If
            ElseIf lQty > 1 Then
                'customer has more than 1 card

                'invullen van het frame met de bijhorende informatie 
                Dim frmnewstyle As New frmCompuBonusSelectCard
                ' Init receives the customer id before the dialog opens; the chosen number is read
                ' from txtCard only on OK.
                frmnewstyle.Init(lCustomerid)
                If frmnewstyle.ShowDialog() = DialogResult.OK Then
                    lCardnumber = frmnewstyle.txtCard.Text
                End If
                frmnewstyle.Close()
            End If
        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
        End Try

        SelectCardFromCustomer = UCase(lCardnumber)
    End Function

    ''' <summary>
    ''' Asks the user for a card number. Entries of length 10 or 12 are kept as typed. Other entries
    ''' that end in ? or _ keep the 16 characters just before that last character. Any other entry,
    ''' including the empty string from Cancel, shows a message and gives an empty result.
    ''' </summary>
    Public Function GetCompuBonusCard() As String
        GetCompuBonusCard = ""

        Try
            GetCompuBonusCard = InputBox(IIf(_ML, _TL(448), "Geef kaartnummer:"), "Compubonus")
            Select Case Len(GetCompuBonusCard)
                Case (3 + 7), (3 + 9)
                Case Else
                    'check for special chars ?/_
                    If Right(GetCompuBonusCard, 1) = "?" Or Right(GetCompuBonusCard, 1) = "_" Then
                        ' Example: a 20-character entry ending in ? gives Mid from position 4 for
                        ' 16 characters, which drops the first three characters and the final one.
                        GetCompuBonusCard = Mid(GetCompuBonusCard, Len(GetCompuBonusCard) - 16, 16)
                    Else
                        MsgBox(IIf(_ML, _TL(447), "Geen geldig kaartnummer!"), MsgBoxStyle.Information, "Compubonus")
                        GetCompuBonusCard = ""
                    End If
            End Select
        Catch ex As Exception
            Mysql.Errorhandler(ex.Message, ex.ToString)
        End Try

        Return GetCompuBonusCard
    End Function
End Class
