''' <summary>
''' Holds a set of nested data classes. Most of them take their values through a constructor, keep
''' them in private fields and return them through getters, with ToString choosing the label a list
''' shows. clCustomer, clReservation and AllReservationObjects fill themselves from an ADODB
''' connection. clTemplate loads an invoice or ticket, builds a clCustomer, a clReservation and a
''' list of clTemplateDetail lines, then folds the line subtotals into five rate buckets of
''' inclusive and exclusive amounts. The reservation loaders and the customer child queries catch
''' errors and pass them to clMySQL.Errorhandler. The clCustomer and clTemplate constructors let
''' errors reach the caller.
''' </summary>
Public Class clsLibrary

    ''' <summary>
    ''' The explicit values fix each command's number from 1 to 5, so reordering or inserting
    ''' members does not change the numbers that callers store or compare.
    ''' </summary>
    Public Enum Sturing_ValvaDex
        Unit_Output_Mode = 1
        reset_unit = 2
        Add_Power = 3
        Set_Venster = 4
        Start_Measurement = 5
    End Enum

    ''' <summary>
    ''' The id arrives as Integer, is kept as Long and is returned as Integer again, so every value
    ''' the constructor accepts comes back unchanged.
    ''' </summary>
    Public Class layoutObject
        Private objectid As Long
        Private objectname As String

        Public Sub New(ByVal lid As Integer, ByVal lname As String)
            objectid = lid
            objectname = lname
        End Sub

        Public Function getObjectId() As Integer
            Return objectid
        End Function

        Public Function getObjectName() As String
            Return objectname
        End Function

    End Class

    ''' <summary>
    ''' Keeps four connection settings exactly as given, with no checks, and each getter returns its
    ''' value unchanged.
    ''' </summary>
    Public Class cldb
        Private host As String
        Private database As String
        Private username As String
        Private password As String

        Public Sub New(ByVal _host As String, ByVal _database As String, ByVal _username As String, ByVal _password As String)
            host = _host
            database = _database
            username = _username
            password = _password
        End Sub

        Public Function getHost() As String

            Return host

        End Function

        Public Function getDatabase() As String

            Return database

        End Function

        ''' <summary>
        ''' Joins the values with semicolons in the order host, database, username, password, so
        ''' host "h", database "d", user "u" and password "p" give "h;d;u;p". The password text is
        ''' therefore part of the result.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return host & ";" & database & ";" & username & ";" & password
        End Function


        Public Function getUsername() As String


            Return username

        End Function
        Public Function getPassword() As String


            Return password

        End Function

    End Class

    ''' <summary>
    ''' Packs a day count and an exact flag into one integer by adding 1000 when the flag is set, so
    ''' the constructor reads 1007 as 7 exact days and 7 as 7 days without the flag. A value only
    ''' reads back the same for day counts below 1000, because a plain 1200 is taken as exact with
    ''' 200 days.
    ''' </summary>
    Public Class TariffDays

        Private days As Integer
        Private blnexact As Boolean

        Public Sub New(ByVal lvalue As Integer)
            If lvalue >= 1000 Then
                blnexact = True
                days = lvalue - 1000
            Else
                blnexact = False
                days = lvalue
            End If
        End Sub

        ''' <summary>
        ''' Returns the flag as 1 when it is set and 0 otherwise.
        ''' </summary>
        Public Function GetExact() As Integer
            Dim lexact As Integer = 0
            If blnexact Then lexact = 1
            Return lexact
        End Function

        ''' <summary>
        ''' The Integer day count is converted to String on return, so 7 comes back as "7".
        ''' </summary>
        Public Function GetDays() As String
            Return days
        End Function

        ''' <summary>
        ''' Str puts a leading space before a non-negative number, so 7 days give " 7" here while
        ''' GetDays gives "7".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Str(days)
        End Function

        ''' <summary>
        ''' Overwrites both the day count and the flag before packing them, so the object keeps the
        ''' new values afterwards. GetNewValue(5, True) returns 1005, and a later GetValue also
        ''' returns 1005.
        ''' </summary>
        Public Function GetNewValue(ByVal ldays As Integer, ByVal lExact As Boolean) As Integer
            days = ldays
            blnexact = lExact
            Dim lvalue As Integer = days
            If blnexact Then lvalue += 1000
            Return lvalue

        End Function

        ''' <summary>
        ''' Rebuilds the packed number that the constructor took apart: 7 days with the flag set
        ''' give 1007, and without the flag they give 7.
        ''' </summary>
        Public Function GetValue() As Integer
            Dim lvalue As Integer = days
            If blnexact Then lvalue += 1000
            Return lvalue

        End Function

    End Class

    ''' <summary>
    ''' Keeps the three address parts unchanged. ToString shows only the city, so two addresses in
    ''' the same city look alike in a list.
    ''' </summary>
    Public Class PostalInfo
        Private City As String
        Private Street As String
        Private State As String

        Public Overrides Function ToString() As String
            Return City
        End Function


        Public Function GetCity() As String
            Return City
        End Function

        Public Function getStreet() As String
            Return Street
        End Function
        Public Function getState() As String
            Return State
        End Function

        Public Sub New(ByVal lCity As String, ByVal lStreet As String, ByVal lState As String)
            City = lCity
            Street = lStreet
            State = lState
        End Sub

    End Class

    ''' <summary>
    ''' An item for lists whose ToString returns the description. The id, a free text and a number
    ''' travel with it without being shown.
    ''' </summary>
    Public Class lstItem
        Private Description As String = ""
        Private ID As Long = 0
        Private Info As String = ""
        Private InfoLong As Long = 0

        ''' <summary>
        ''' The id comes in as text and goes through CLng, so non-numeric text throws
        ''' InvalidCastException and "12.6" is rounded to 13. Info and InfoLong default to "" and 0
        ''' when they are left out.
        ''' </summary>
        Public Sub New(ByVal lID As String, ByVal lDescription As String, Optional ByVal lInfo As String = "", Optional ByVal lInfoLong As Long = 0)
            Description = lDescription
            ID = CLng(lID)
            Info = lInfo
            InfoLong = lInfoLong
        End Sub

        Public Overrides Function ToString() As String
            Return Description
        End Function

        Public Function GetDescription() As String
            Return Description
        End Function

        Public Function GetID() As Long
            Return ID
        End Function

        ''' <summary>
        ''' The only way to change a value after construction; the description and the extra fields
        ''' stay fixed.
        ''' </summary>
        Public Sub ChangeID(ByVal _id As Long)
            ID = _id
        End Sub

        Public Function GetInfo() As String
            Return Info
        End Function

        Public Function getInfoLong() As Long
            Return InfoLong
        End Function

    End Class
    ''' <summary>
    ''' Holds a quantity tied to an id and a text. The quantity grows through update and returns to
    ''' zero through reset.
    ''' </summary>
    Public Class lstNumItem
        Private qty As Decimal = 0
        Private ID As Long = 0
        Private Info As String = ""


        ''' <summary>
        ''' As in lstItem, the id text goes through CLng and throws on non-numeric input.
        ''' </summary>
        Public Sub New(ByVal lID As String, ByVal lqty As Decimal, Optional ByVal lInfo As String = "")
            qty = lqty
            ID = CLng(lID)
            Info = lInfo
        End Sub

        ''' <summary>
        ''' Shows the id and the quantity joined by an arrow, so id 5 with quantity 2.5 gives "5
        ''' -&gt; 2.5". The decimal separator follows the current culture.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return ID & " -> " & qty
        End Function


        ''' <summary>
        ''' Returns the quantity converted to String; the class keeps no description text.
        ''' </summary>
        Public Function GetDescription() As String
            Return qty
        End Function

        Public Function GetID() As Long
            Return ID
        End Function

        Public Function GetInfo() As String
            Return Info
        End Function


        ''' <summary>
        ''' Sets the running quantity back to 0, so the next update calls start a new total.
        ''' </summary>
        Public Sub reset()
            qty = 0
        End Sub

        ''' <summary>
        ''' Adds to the quantity instead of replacing it. Starting at 0, update(2) followed by
        ''' update(-0.5) leaves 1.5, so negative amounts lower the total.
        ''' </summary>
        Public Sub update(ByVal lqty As Decimal)
            qty += lqty
        End Sub

    End Class
    ''' <summary>
    ''' A field with an id and a description, shown in lists by its description. The Extra flag
    ''' defaults to False when the constructor is called without it.
    ''' </summary>
    Public Class MergeField
        Private Description As String
        Private ID As Long
        Private Extra As Boolean

        Public Sub New(ByVal lID As Long, ByVal lDescription As String, Optional lExtra As Boolean = False)

            Description = lDescription
            ID = lID
            Extra = lExtra

        End Sub

        Public Overrides Function ToString() As String
            Return Description
        End Function


        Public Function GetDescription() As String
            Return Description
        End Function

        Public Function GetID() As Long
            Return ID
        End Function

        Public Function getExtra() As Boolean
            Return Extra
        End Function
    End Class


    ''' <summary>
    ''' A country entry whose ToString shows the short name rather than the full description.
    ''' </summary>
    Public Class lstCountry
        Private ISO As String
        Private Shortname As String
        Private ID As Long
        Private DefaultLanguage As Byte
        Private Description As String = ""

        ''' <summary>
        ''' The language arrives as text, and CByte turns it into a number from 0 to 255; text
        ''' outside that range or text that is not numeric throws. The id text goes through CLng in
        ''' the same way.
        ''' </summary>
        Public Sub New(ByVal lID As String, ByVal lIso As String, ByVal lShort As String, ByVal lLanguage As String, ByVal lDescription As String)

            ISO = lIso
            Shortname = lShort
            DefaultLanguage = CByte(lLanguage)
            ID = CLng(lID)
            Description = lDescription

        End Sub

        Public Overrides Function ToString() As String
            Return Shortname
        End Function

        ''' <summary>
        ''' This getter and the four below have no As clause, so they return Object holding the
        ''' field value, and callers convert it themselves.
        ''' </summary>
        Public Function GetISO()
            Return ISO
        End Function

        Public Function GetID()
            Return ID
        End Function

        Public Function GetShortname()
            Return Shortname
        End Function
        Public Function GetDefaultLanguage()
            Return DefaultLanguage
        End Function
        Public Function GetDescription()
            Return Description
        End Function

    End Class

    ''' <summary>
    ''' A layout entry shown by its description. The id text passes through CLng, while the version
    ''' is taken as a Long directly.
    ''' </summary>
    Public Class cllayout
        Private Description As String
        Private Filename As String
        Private ID As Long
        Private Version As Long


        Public Sub New(ByVal lID As String, ByVal lDescription As String, ByVal lFilename As String, ByVal lVersion As Long)

            Description = lDescription
            ID = CLng(lID)
            Filename = lFilename
            Version = lVersion
        End Sub
        Public Overrides Function ToString() As String
            Return Description
        End Function

        ''' <summary>
        ''' Like the other getters in this class, it has no As clause and returns the field as
        ''' Object.
        ''' </summary>
        Public Function GetDescription()
            Return Description
        End Function
        Public Function GetID()
            Return ID
        End Function
        Public Function getFilename()
            Return Filename
        End Function

        Public Function getversion()
            Return Version
        End Function

    End Class

    ''' <summary>
    ''' Customer data, either read from the database by the constructor or set through NewMem. Every
    ''' string field starts as "", so an instance created without an id returns empty text from its
    ''' getters rather than Nothing.
    ''' </summary>
    Public Class clCustomer
        Private ID As Long = 0
        Private Name As String = ""
        Private Firstname As String = ""
        Private Firstname2 As String = ""
        Private Title As String = ""
        Private Adress As String = ""
        Private zip As String = ""
        Private city As String = ""
        Private state As String = ""
        Private country As String = ""
        Private Nation As String = ""
        Private IDCard As String = ""
        Private IDGiveBy As String = ""
        Private partnername As String = ""
        Private PartnerFirstname As String = ""
        Private PartnerBirthdate As String = ""
        Private PartnerBirthplace As String = ""


        Private CARID1 As String = ""
        Private carid2 As String = ""
        Private carid3 As String = ""
        Private birthdate As String = ""
        Private birthplace As String = ""

        Private TVA As String = ""
        Private Language As Byte = 0
        Private email As String = ""
        Private type As Integer = 0
        Private phone As String = ""
        Private Mobile As String = ""
        Private reclame As Integer = 0
        Private society As Long = 0
        Private mailing As Boolean = False


        ''' <summary>
        ''' With lID at 0 or below, nothing is read and all fields keep their defaults. Otherwise
        ''' lIndex selects which contact row joins the customer row, with negative values read as
        ''' contact 0. Only lIndex 0 also loads contact 1 into the partner fields, so -1 reads
        ''' contact 0 but leaves the partner fields empty.
        ''' </summary>
        Public Sub New(Optional ByVal lID As Long = 0, Optional ByVal dbconn As ADODB.Connection = Nothing, Optional ByVal lIndex As Integer = 0)
            Dim rs As ADODB.Recordset

            Dim rsIndex As Integer = lIndex
            If lID > 0 Then

                rs = New ADODB.Recordset
                ID = lID
                ' The clamped value is used only in the query; the later partner check still looks
                ' at the original lIndex.
                If lIndex < 0 Then rsIndex = 0

                ' The LEFT JOIN keeps the customer row even when no contact has the given index,
                ' and every contact column then comes back NULL. Country and nation are each
                ' replaced by the matching short name from tblcountry through a subquery. The
                ' arguments 0 and 1 are ADO's forward-only cursor and read-only lock.
                rs.Open(" SELECT tblcustomerids.fldphone1,tblcustomerids.fldmailing, tblcustomerids.fldreclame, tblcustomerids.fldsociety,tblcustomerids.fldtypecustomer, tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1,tblcustomercontacts.fldfirstname2, tblcustomerids.fldtitle,tblcustomercontacts.fldadress,tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity,tblcustomercontacts.fldstate,(select tblcountry.fldshortname from tblcountry where tblcustomerids.fldcountry = tblcountry.fldcountry)as fldcountry,(select tblcountry.fldshortname from tblcountry where tblcustomercontacts.fldnation = tblcountry.fldcountry)as fldnation,tblcustomerids.fldemail1,tblcustomerids.fldtva,tblcustomerids.fldlanguage,tblcustomercontacts.fldidcard,tblcustomercontacts.fldidgiveby,tblcustomerids.fldcarid1,tblcustomerids.fldcarid2,tblcustomerids.fldcarid3,tblcustomercontacts.fldbirthdate,tblcustomercontacts.fldbirthplace from tblcustomerids LEFT JOIN tblcustomercontacts on tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = " & rsIndex & " where tblcustomerids.fldcustomerid = " & lID & ";", dbconn, 0, 1)
                ' When the customer id does not exist, the fields keep their defaults and no error
                ' is raised.
                If rs.EOF = False Then

                    ' Concatenating with "" turns a NULL contact column into an empty string. The
                    ' direct assignments below throw on a NULL column, and only the birth date is
                    ' checked first.
                    Name = "" & rs.Fields("fldname").Value
                    Firstname = "" & rs.Fields("fldfirstname1").Value
                    Firstname2 = "" & rs.Fields("fldfirstname2").Value
                    Title = rs.Fields("fldtitle").Value
                    Adress = "" & rs.Fields("fldadress").Value
                    zip = "" & rs.Fields("fldzipcode").Value
                    city = "" & rs.Fields("fldcity").Value
                    state = "" & rs.Fields("fldstate").Value
                    country = rs.Fields("fldcountry").Value
                    TVA = rs.Fields("fldtva").Value
                    ' Language is a Byte, so a stored value outside 0 to 255 throws at this
                    ' assignment.
                    Language = rs.Fields("fldlanguage").Value
                    Nation = "" & rs.Fields("fldnation").Value


                    IDCard = "" & rs.Fields("fldidcard").Value
                    IDGiveBy = "" & rs.Fields("fldidgiveby").Value


                    CARID1 = rs.Fields("fldcarid1").Value
                    carid2 = rs.Fields("fldcarid2").Value
                    carid3 = rs.Fields("fldcarid3").Value

                    ' The birth date is copied only when it is present; otherwise the field keeps
                    ' "". A date that is present is converted to text in the current culture's
                    ' format.
                    If IsDBNull(rs.Fields("fldbirthdate").Value) = False Then
                        birthdate = rs.Fields("fldbirthdate").Value
                    End If

                    birthplace = "" & rs.Fields("fldbirthplace").Value

                    email = rs.Fields("fldemail1").Value
                    type = rs.Fields("fldtypecustomer").Value
                    phone = rs.Fields("fldphone1").Value
                    reclame = rs.Fields("fldreclame").Value
                    society = rs.Fields("fldsociety").Value
                    mailing = rs.Fields("fldmailing").Value


                End If
                rs.Close()

                ' Contact 1 is read as the partner only for the default contact index, so a
                ' customer loaded for another contact has empty partner fields.
                If lIndex = 0 Then
                    rs = New ADODB.Recordset
                    ' A missing partner row leaves the partner fields at "". The partner name and
                    ' birthplace are assigned directly, so a NULL in those columns throws.
                    rs.Open(" select fldname,fldfirstname1,fldbirthdate,fldbirthplace from tblcustomercontacts where fldcustomerid = " & lID & " AND fldindex = 1;", dbconn, 0, 1)
                    If rs.EOF = False Then
                        partnername = rs.Fields("fldname").Value
                        PartnerFirstname = rs.Fields("fldfirstname1").Value
                        If IsDBNull(rs.Fields("fldbirthdate").Value) = False Then
                            PartnerBirthdate = rs.Fields("fldbirthdate").Value
                        End If

                        PartnerBirthplace = rs.Fields("fldbirthplace").Value

                    End If
                    rs.Close()

                End If

            End If

        End Sub

        ''' <summary>
        ''' Fills the fields from arguments for a customer built in memory, without touching the
        ''' database. ID is replaced by _customerid. carid3 has no parameter and keeps its current
        ''' value.
        ''' </summary>
        Public Sub NewMem(ByVal _customerid As Long,
                          ByVal _name As String,
                          ByVal _firstname As String,
                          ByVal _firstname2 As String,
                          ByVal _title As String,
                          ByVal _adress As String,
                          ByVal _zip As String,
                          ByVal _city As String,
                          ByVal _state As String,
                          ByVal _country As String,
                          ByVal _tva As String,
                          ByVal _language As Byte,
                          ByVal _nation As String,
                          ByVal _idcard As String,
                          ByVal _idgiveby As String,
                          ByVal _carid As String,
                          ByVal _carid2 As String,
                          ByVal _birthdate As String,
                          ByVal _birthplace As String,
                          ByVal _email As String,
                          ByVal _type As Integer,
                          ByVal _partnername As String,
                          ByVal _partnerfirstname As String,
                          ByVal _partnerbirthdate As String,
                          ByVal _partnerbirthplace As String,
                          ByVal _phone As String,
                          ByVal _reclame As Integer,
                          ByVal _society As Long,
                          ByVal _mailing As Boolean,
                         ByVal _Mobile As String)
            ID = _customerid
            Name = _name
            Firstname = _firstname
            Firstname2 = _firstname2
            Title = _title
            Adress = _adress
            zip = _zip
            city = _city
            state = _state
            country = _country
            TVA = _tva
            Language = _language
            Nation = _nation
            IDCard = _idcard
            IDGiveBy = _idgiveby
            CARID1 = _carid
            carid2 = _carid2
            ' _birthdate is a String, so IsDBNull on it is False and the first test passes. The
            ' birth date therefore takes the argument on every call, including an empty one, and
            ' the same holds for the partner birth date below.
            If IsDBNull(_birthdate) = False Or birthdate <> "" Then birthdate = _birthdate
            birthplace = _birthplace
            email = _email
            type = _type
            partnername = _partnername
            PartnerFirstname = _partnerfirstname
            If IsDBNull(_partnerbirthdate) = False Or PartnerBirthdate <> "" Then PartnerBirthdate = _partnerbirthdate
            PartnerBirthplace = _partnerbirthplace

            phone = _phone
            reclame = _reclame
            society = _society
            mailing = _mailing
            ' Mobile is set only here. The constructor's query reads no mobile number, so a
            ' customer loaded from the database returns "" from getMobile.
            Mobile = _Mobile

        End Sub


        ''' <summary>
        ''' Shows the name first, then the first name, trimmed so that a missing first name leaves
        ''' no trailing space: "Lee" and "" give "Lee".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Trim(Name & " " & Firstname)
        End Function

        ''' <summary>
        ''' The Long id is returned as text; clTemplate.getCustomerid turns it back into a number
        ''' with CLng.
        ''' </summary>
        Public Function getID() As String
            Return ID
        End Function
        Public Function getName() As String
            Return Name
        End Function

        Public Function _getType() As Integer

            Return type
        End Function
        Public Function get_Society() As Long

            Return society
        End Function


        Public Function getPhone() As String
            Return phone
        End Function
        Public Function getMobile() As String
            Return Mobile
        End Function

        Public Function getAdvertising() As Integer
            Return reclame
        End Function

        Public Function getMailing() As Boolean
            Return mailing
        End Function

        ''' <summary>
        ''' Passing False returns the second first name instead of the first.
        ''' </summary>
        Public Function GetFirstname(Optional ByVal lFirst As Boolean = True) As String
            Dim lReturn = Firstname
            If lFirst = False Then
                lReturn = Firstname2
            End If
            Return lReturn
        End Function

        Public Function getTitle() As String
            Return Title
        End Function


        Public Function getAdress() As String
            Return Adress
        End Function

        Public Function getZip() As String
            Return zip
        End Function

        Public Function getCity() As String
            Return city
        End Function
        Public Function getState() As String
            Return state
        End Function
        Public Function getCountry() As String
            Return country
        End Function
        Public Function getTVA() As String
            Return TVA
        End Function
        Public Function getLanguage() As Byte
            Return Language
        End Function
        Public Function getEmail() As String
            Return email
        End Function

        ''' <summary>
        ''' Maps the language number to a one-letter code: 0 gives "N", 1 "F", 2 "E" and 3 "D". Any
        ''' other value, such as 4 or 255, falls back to "N".
        ''' </summary>
        Public Function getLanguageFormat() As String
            Dim lreturn As String = "N"
            Select Case Language
                Case 0
                    lreturn = "N"
                Case 1
                    lreturn = "F"
                Case 2
                    lreturn = "E"
                Case 3
                    lreturn = "D"
            End Select
            Return lreturn
        End Function


        ''' <summary>
        ''' The pair is trimmed, so an empty first name gives just the name without spaces around
        ''' it.
        ''' </summary>
        Public Function getFirstnameAndName()

            Return Trim(Firstname & " " & Name)

        End Function
        Public Function getNameAndFirstname()

            Return Trim(Name & " " & Firstname)

        End Function
        ''' <summary>
        ''' Trim removes only the outer spaces, so an empty part in the middle leaves two spaces:
        ''' Title "Mr", an empty first name and name "Lee" give "Mr  Lee".
        ''' </summary>
        Public Function getTitleAndFirstnameAndName()

            Return Trim(Title & " " & Firstname & " " & Name)

        End Function
        Public Function getTitleAndNameAndfirstname()

            Return Trim(Title & " " & Name & " " & Firstname)

        End Function
        ''' <summary>
        ''' Zip "4321" and city "Town" give "4321 Town"; an empty zip gives just "Town".
        ''' </summary>
        Public Function getZipAndCity()

            Return Trim(zip & " " & city)

        End Function

        ''' <summary>
        ''' The country short name comes first, then the zip and the city, each separated by one
        ''' space.
        ''' </summary>
        Public Function getCountyAndZipAndCity()

            Return Trim(country & " " & zip & " " & city)

        End Function

        ''' <summary>
        ''' An empty nation comes back as the text "-1", because the Integer is converted to the
        ''' String return type, so callers test for "-1" instead of "".
        ''' </summary>
        Public Function getNation() As String
            If Nation = "" Then
                Return -1
            Else
                Return Nation
            End If
        End Function
        Public Function getIDcard() As String
            Return IDCard

        End Function
        Public Function getIDGiveby() As String
            Return IDGiveBy
        End Function

        ''' <summary>
        ''' Indexes 1 and 2 pick the first and second car id; every other value, 0 and 3 alike,
        ''' returns the third.
        ''' </summary>
        Public Function getCarId(Optional ByVal index As Integer = 1) As String
            If index = 1 Then
                Return CARID1
            ElseIf index = 2 Then
                Return carid2
            Else
                Return carid3
            End If

        End Function
        Public Function GetPartnername() As String
            Return partnername
        End Function

        Public Function getPartnerfirstname() As String
            Return PartnerFirstname
        End Function
        Public Function getPartnerBrithdate() As String

            Return PartnerBirthdate
        End Function
        Public Function getPartnerBirthplace() As String

            Return PartnerBirthplace
        End Function

        ''' <summary>
        ''' Counts contacts with an index above 1 whose birth date is later than today minus 16
        ''' years, written as yyyy-MM-dd text into the query. Indexes 0 and 1 are the ones the
        ''' constructor reads as the main contact and the partner. On any error the handler is
        ''' called and 0 is returned.
        ''' </summary>
        Public Function GetChildrenQTY(ByVal dbconn As ADODB.Connection) As Integer
            Dim lreturn As Integer = 0
            Dim rs As ADODB.Recordset
            Dim mErr As New clMySQL
            Try
                rs = New ADODB.Recordset
                rs.Open("select count(fldindex) as qty from tblcustomercontacts where fldcustomerid = " & ID & " AND fldindex > 1 and fldbirthdate >'" & Format(Now.AddYears(-16), "yyyy-MM-dd") & "';", dbconn, 0, 1)

                If IsDBNull(rs.Fields("qty").Value) = False Then
                    lreturn = rs.Fields("qty").Value
                End If
                rs.Close()
            Catch ex As Exception
                mErr.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

            End Try
            Return lreturn

        End Function
        ''' <summary>
        ''' Uses the same filter as GetChildrenQTY and returns the first names joined by commas
        ''' without spaces, such as "Ann,Tom"; no rows give "". If an error stops the loop, the
        ''' names gathered so far are returned.
        ''' </summary>
        Public Function GetChilrdenNames(dbconn As ADODB.Connection) As String
            Dim lreturn As String = ""
            Dim rs As ADODB.Recordset
            Dim mErr As New clMySQL
            Try
                rs = New ADODB.Recordset
                rs.Open("select fldfirstname1 from tblcustomercontacts where fldcustomerid = " & ID & " AND fldindex > 1 and fldbirthdate >'" & Format(Now.AddYears(-16), "yyyy-MM-dd") & "';", dbconn, 0, 1)

                Do While rs.EOF = False
                    ' The comma goes before every name except the first, so no separator is left
                    ' at either end.
                    If lreturn.Length > 0 Then lreturn &= ","
                    lreturn += rs.Fields("fldfirstname1").Value
                    rs.MoveNext()
                Loop
                rs.Close()
            Catch ex As Exception
                mErr.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

            End Try
            Return lreturn

        End Function

        Public Function getBirthdate() As String
            Return birthdate

        End Function

        Public Function getBirthplace() As String
            Return birthplace

        End Function

        ''' <summary>
        ''' The global _ML flag decides the text. When it is True, entry 2321 of clGlobal._TL is
        ''' returned, otherwise the fixed "No keys". IIf evaluates both branches, so _TL(2321) is
        ''' read even when _ML is False.
        ''' </summary>
        Public Function getKeyNumber() As String
            Return IIf(clGlobal._ML = True, clGlobal._TL(2321), "No keys")
        End Function

    End Class

    ''' <summary>
    ''' Loads the objects linked to one reservation. Each one becomes a clReservationObjects with
    ''' size 0, because this query reads no size; clReservation reads the same rows together with
    ''' their sizes.
    ''' </summary>
    Public Class AllReservationObjects
        Private Objects As New List(Of clReservationObjects)
        Private reservationid As Long = 0

        Public Sub New(ByVal dbconn As ADODB.Connection, ByVal _reservationid As Long)
            Dim mErr As New clMySQL
            reservationid = _reservationid
            Try
                Dim mRs As New ADODB.Recordset
                ' The object name comes from tblobjects through a subquery and is NULL when the
                ' object row is missing. Passing that NULL to the String parameter throws, which
                ' ends the load through the Catch below.
                mRs.Open(" SELECT fldobjectid,fldsectionid,(select fldobjectname from tblobjects where tblobjects.fldobjectid = tblreservationobjects.fldobjectid) as objectname from tblreservationobjects where fldreservationid = " & reservationid & ";", dbconn, 0, 1)
                Do While mRs.EOF = False
                    Objects.Add(New clsLibrary.clReservationObjects(mRs.Fields("fldobjectid").Value, _
                                                                    mRs.Fields("fldsectionid").Value, _
                                                                    mRs.Fields("objectname").Value, _
                                                                    0))
                    mRs.MoveNext()
                Loop
                mRs.Close()
            Catch ex As Exception
                ' The list keeps the objects added before the failure.
                mErr.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

            End Try

        End Sub
        ''' <summary>
        ''' Joins the names with a comma and a space, such as "A1, B2"; an empty list gives "".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim lreturn As String = ""
            For Each mObject In Objects
                If lreturn.Length > 0 Then lreturn &= ", "
                lreturn &= mObject.GetName()
            Next
            Return lreturn
        End Function
        Public Function getReservationid() As Long
            Return reservationid
        End Function
        ''' <summary>
        ''' Returns the internal list itself, so changes the caller makes to it show up in this
        ''' object.
        ''' </summary>
        Public Function getObjects() As List(Of clReservationObjects)
            Return Objects
        End Function

    End Class

    ''' <summary>
    ''' One object booked on a reservation, with its section and size; ToString shows the name.
    ''' </summary>
    Public Class clReservationObjects
        Private objectid As Long
        Private Sectionid As Long
        Private Objectname As String
        Private ObjectSize As Decimal

        Public Sub New(ByVal lObjectid As Long, ByVal lsectionid As Long, ByVal lObjectname As String, Optional ByVal lObjectsize As Decimal = 0)
            objectid = lObjectid
            Sectionid = lsectionid
            Objectname = lObjectname
            ObjectSize = lObjectsize

        End Sub
        Public Overrides Function ToString() As String
            Return Objectname
        End Function

        Public Function GetID() As Long
            Return objectid
        End Function
        Public Function GetName() As String
            Return Objectname
        End Function
        Public Function getSection() As Long
            Return Sectionid
        End Function
        Public Function getObjectSize() As Decimal
            Return ObjectSize
        End Function

    End Class


    ''' <summary>
    ''' A reservation header together with its booked objects, loaded in two queries on the same
    ''' connection.
    ''' </summary>
    Public Class clReservation
        Private _ID As Long = 0
        Private _ResID As Long = 0
        Private _Year As Integer = 2009
        Private _Begindate As Date = Now.Date
        Private _EndDate As Date = Now.Date
        Private _customer As Long = 0
        Private Objects As New List(Of clReservationObjects)
        ''' <summary>
        ''' Stays 0 when the row has no linked reservation.
        ''' </summary>
        Private _ResLinked As Long = 0

        Public Sub New(ByVal lReservationid As Long, ByVal dbconn As ADODB.Connection)
            Dim lrs As ADODB.Recordset
            ' Any failure while loading is caught and reported. The fields then stay at their
            ' defaults (year 2009, today's dates, no objects) or stay partly filled.
            Try
                lrs = New ADODB.Recordset
                ' The id is stored before the query, so getID returns the requested id even when
                ' no row exists.
                _ID = lReservationid
                lrs.Open(" select fldreservationid,fldcustomer,fldresnr,fldyear,fldbegindate,fldenddate,fldlinkedreservationid from tblreservation where fldreservationid = " & lReservationid & ";", dbconn, 0, 1)
                If lrs.EOF = False Then
                    _ResID = lrs.Fields("fldresnr").Value
                    _Year = lrs.Fields("fldyear").Value
                    _Begindate = lrs.Fields("fldbegindate").Value
                    _EndDate = lrs.Fields("fldenddate").Value
                    _customer = lrs.Fields("fldcustomer").Value
                    ' Only the linked reservation column is checked for NULL; the other header
                    ' columns are assigned directly.
                    If IsDBNull(lrs.Fields("fldlinkedreservationid").Value) = False Then
                        _ResLinked = lrs.Fields("fldlinkedreservationid").Value
                    End If


                End If
                lrs.Close()
                lrs = New ADODB.Recordset

                ' Unlike AllReservationObjects, this query also reads each object's size and
                ' passes it on to clReservationObjects.
                lrs.Open(" SELECT  tblreservationobjects.fldobjectid, tblreservationobjects.fldsectionid,(select fldobjectname from tblobjects where tblobjects.fldobjectid = tblreservationobjects.fldobjectid) as objectname,(select fldobjectsize from tblobjects where tblobjects.fldobjectid = tblreservationobjects.fldobjectid) as objectsize from tblreservationobjects where fldreservationid = " & lReservationid & ";", dbconn, 0, 1)
                Do While lrs.EOF = False
                    Objects.Add(New clsLibrary.clReservationObjects(lrs.Fields("fldobjectid").Value, lrs.Fields("fldsectionid").Value, lrs.Fields("objectname").Value, lrs.Fields("objectsize").Value))
                    lrs.MoveNext()
                Loop
                lrs.Close()


            Catch ex As Exception
                Dim mErr As New clMySQL
                mErr.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

            End Try


        End Sub
        ''' <summary>
        ''' Shows the year and the reservation number as "year, number"; getRes returns the same
        ''' text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return _Year & ", " & _ResID
        End Function
        Public Function getID() As Long
            Return _ID
        End Function

        ''' <summary>
        ''' Returns the linked reservation id, or 0 when the row had none or could not be read.
        ''' </summary>
        Public Function GetMainResevation() As Long
            Return _ResLinked

        End Function

        Public Function getRes() As String
            Return _Year & ", " & _ResID

        End Function

        Public Function getBegin() As Date
            Return _Begindate
        End Function
        ''' <summary>
        ''' In the "dd/MM/yyyy" pattern the slash is .NET's date separator placeholder, so the
        ''' current culture's separator is written in its place.
        ''' </summary>
        Public Function getBeginFormat() As String
            Dim lreturn As String
            Try
                lreturn = Format(_Begindate, "dd/MM/yyyy")
            Catch ex As Exception
                lreturn = ""
            End Try
            Return lreturn

        End Function
        Public Function getEnd() As Date
            Return _EndDate
        End Function
        Public Function getEndFormat()
            Dim lreturn As String
            Try
                lreturn = Format(_EndDate, "dd/MM/yyyy")
            Catch ex As Exception
                lreturn = ""
            End Try
            Return lreturn

        End Function

        ''' <summary>
        ''' Joins the names with commas and no spaces; an empty object list gives "".
        ''' </summary>
        Public Function getObjects() As String
            Dim lreturn As String = ""
            For Each mobject In Objects
                If lreturn.Length = 0 Then
                    lreturn = mobject.GetName

                Else
                    lreturn = lreturn & "," & mobject.GetName

                End If
            Next
            Return lreturn

        End Function

        ''' <summary>
        ''' Each size is followed by "m²" and the sizes are separated by commas, so sizes 80 and 100
        ''' give "80m²,100m²".
        ''' </summary>
        Public Function getObjectssize() As String
            Dim lreturn As String = ""
            For Each mobject In Objects
                If lreturn.Length = 0 Then
                    lreturn = mobject.getObjectSize & "m²"

                Else
                    lreturn = lreturn & "," & mobject.getObjectSize & "m²"

                End If
            Next
            Return lreturn

        End Function
        ''' <summary>
        ''' DateDiff by day counts the day boundaries between begin and end, so a stay from the 3rd
        ''' to the 7th gives 4. An end before the begin gives a negative count.
        ''' </summary>
        Public Function getQTYNights() As Integer
            Return DateDiff(DateInterval.Day, _Begindate, _EndDate)

        End Function
        Public Function getCustomer() As Long
            Return _customer

        End Function

    End Class


    ''' <summary>
    ''' One document line made of a comment flag, article, description, nights, quantity, price,
    ''' product id, rate index and an optional default id. The Ex variants work with the price
    ''' passed through clCommon.CalcExclTVA.
    ''' </summary>
    Public Class clTemplateDetail
        Private Comment As Boolean
        Private Article As String
        Private Description As String
        Private nights As Integer
        Private QTY As Double
        Private Price As Double
        Private Productid As Long
        Private tva As Byte
        Private Defaultid As Integer
        Public Sub New(ByVal lcomment As Boolean, ByVal lArticle As String, ByVal lDescription As String, ByVal lNights As Integer, ByVal lQTY As Double, ByVal lPrice As Double, ByVal lProductid As Long, ByVal lTVA As Byte, Optional ByVal lDefault As Integer = 0)
            Comment = lcomment
            Article = lArticle
            Description = lDescription
            nights = lNights
            QTY = lQTY
            Price = lPrice
            Productid = lProductid
            tva = lTVA
            Defaultid = lDefault
        End Sub

        Public Overrides Function ToString() As String
            Return Description
        End Function

        Public Function getArticle()
            Return Article
        End Function
        Public Function getDesciption() As String
            Return Description
        End Function
        Public Function getNights() As Integer
            Return nights
        End Function
        ''' <summary>
        ''' Adds an "n" suffix to the nights, so 3 gives "3n"; getSTRNights builds the same text.
        ''' </summary>
        Public Function getNightsFormat() As String
            Return getNights() & "n"
        End Function

        Public Function getQTY() As Double
            Return QTY
        End Function

        ''' <summary>
        ''' For 0 or 1 night only the quantity is shown, such as "2". For more nights both are
        ''' shown, so 3 nights and quantity 2 give "3n x 2".
        ''' </summary>
        Public Function getSTRQTY() As String
            If nights = 0 Or nights = 1 Then
                Return QTY
            Else
                Return getNightsFormat() & " x " & getQTY()
            End If
        End Function

        Public Function getSTRNights() As String
            Return nights & "n"
        End Function

        Public Function getPrice() As Double
            Return Price
        End Function

        ''' <summary>
        ''' Converts the stored price with clCommon.CalcExclTVA, using the rate that clGlobal.TVA
        ''' returns for this line's rate index.
        ''' </summary>
        Public Function getPriceEx() As Double
            Dim mCommon As New clCommon
            Return mCommon.CalcExclTVA(Price, clGlobal.TVA(tva))
        End Function

        ''' <summary>
        ''' The price is rounded to 2 decimals with Math.Round's default half-to-even rule, then
        ''' written with two decimals and the current culture's separator.
        ''' </summary>
        Public Function getPriceFormat() As String
            Dim lPrice As Double = Math.Round(getPrice, 2)
            Return Format((lPrice), "0.00")
        End Function
        Public Function getPriceFormatEx() As String
            Dim lPrice As Double = getPriceEx()
            Return Format((lPrice), "0.00")
        End Function

        ''' <summary>
        ''' Multiplies nights, quantity and price, so 3 nights of quantity 2 at 12.50 give 75. A
        ''' line with 0 nights gives 0.
        ''' </summary>
        Public Function getSubTotal() As Double
            Return nights * QTY * Price
        End Function
        ''' <summary>
        ''' Uses the same product but with the converted price from getPriceEx, so the conversion is
        ''' applied per line before multiplying.
        ''' </summary>
        Public Function getSubTotalEx() As Double
            Return nights * QTY * getPriceEx()
        End Function
        Public Function getSubTotalFormat() As String
            Dim lTotal As Double = Math.Round(getSubTotal, 2)
            Return Format((lTotal), "0.00")
        End Function
        Public Function getSubTotalExFormat() As String
            Dim lTotal As Double = Math.Round(getSubTotalEx, 2)
            Return Format((lTotal), "0.00")
        End Function
        ''' <summary>
        ''' Multiplies price and nights without the quantity, so 3 nights at 12.50 give "37.50".
        ''' </summary>
        Public Function getSubTotalNightsFormat() As String
            Dim lTotal As Double = Math.Round(nights * Price, 2)
            Return Format((lTotal), "0.00")
        End Function

        Public Function getTVA() As Byte
            Return tva
        End Function

        Public Function getProductid() As Long
            Return Productid
        End Function

        ''' <summary>
        ''' clTemplate skips comment lines when it adds up its totals.
        ''' </summary>
        Public Function IsComment() As Boolean
            Return Comment
        End Function

        Public Function getDefault() As Integer
            Return Defaultid
        End Function


    End Class

    ''' <summary>
    ''' Loads an invoice or a ticket with its customer, reservation and lines, and returns its parts
    ''' through formatted getters. Amounts are kept per rate index 1 to 5 as pairs of InclN and
    ''' ExclN. getIncl, getExcl and getTVA return the sum over all five for any other index.
    ''' </summary>
    Public Class clTemplate
        Private ID As Long = 0
        Private Type As clGlobal.TemplateType = clGlobal.TemplateType.Invoice
        Private InvoiceYear As Integer = 0
        ''' <summary>
        ''' InvoiceNr starts at 1 and InvoiceYear at 0, and both keep these values until a row is
        ''' read.
        ''' </summary>
        Private InvoiceNr As Long = 1
        ''' <summary>
        ''' Both dates keep the default Date value when no row is read.
        ''' </summary>
        Private Documentdate As Date
        Private PayDate As Date
        Private Ref1 As String = ""
        Private Ref2 As String = ""
        Private PayRef As String = ""

        Private Incl1 As Double = 0
        Private Incl2 As Double = 0
        Private Incl3 As Double = 0
        Private Incl4 As Double = 0
        Private Incl5 As Double = 0
        Private Excl1 As Double = 0
        Private Excl2 As Double = 0
        Private Excl3 As Double = 0
        Private Excl4 As Double = 0
        Private Excl5 As Double = 0

        ''' <summary>
        ''' Holds the sum of recorded payments for an invoice, and the full inclusive total for a
        ''' ticket.
        ''' </summary>
        Private Payed As Double = 0

        Private Customer As clCustomer
        Private Reservation As clReservation
        ''' <summary>
        ''' Filled in fldsequence order; for invoices, per-night summary lines are mixed in.
        ''' </summary>
        Private detail As New List(Of clTemplateDetail)

        ''' <summary>
        ''' Only the Invoice and Ticket types load anything. For any other type, Customer and
        ''' Reservation stay Nothing and all amounts stay 0. Neither branch catches errors, so a
        ''' failing query reaches the caller.
        ''' </summary>
        Public Sub New(ByVal ltype As clGlobal.TemplateType, ByVal lid As Long, ByVal dbconn As ADODB.Connection)
            ID = lid
            Type = ltype


            Dim mCommon As New clCommon

            If ltype = clGlobal.TemplateType.Invoice Then
                Dim rs As New ADODB.Recordset
                ' One row gives the header, the sum of all payments and the customer's invoice
                ' contact index from tblcustomerids.
                Dim sql As String = "SELECT fldcustomerid, fldreservationid, fldinvoiceyear,fldinvoicenumber,fldinvoicedate,fldpaydate,fldref1,fldref2,fldpayref,(select SUM(fldsum) from tblinvoicepayment where tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid) as invoicepayed,(select fldinvoicecontact from tblcustomerids where tblcustomerids.fldcustomerid = tblinvoice.fldcustomerid) as invoicecontact from tblinvoice where fldinvoiceid = " & lid & ";"
                rs.Open(sql, dbconn, 0, 1)
                If rs.EOF = False Then
                    ' The invoice contact index picks which contact row the invoice is addressed
                    ' to; when it is 0, the partner fields are filled as well.
                    Customer = New clCustomer(rs.Fields("fldcustomerid").Value, dbconn, rs.Fields("invoicecontact").Value)
                    Reservation = New clReservation(rs.Fields("fldreservationid").Value, dbconn)
                    InvoiceYear = rs.Fields("fldinvoiceyear").Value
                    InvoiceNr = rs.Fields("fldinvoicenumber").Value
                    Documentdate = rs.Fields("fldinvoicedate").Value
                    PayDate = rs.Fields("fldpaydate").Value
                    Ref1 = rs.Fields("fldref1").Value
                    Ref2 = rs.Fields("fldref2").Value
                    PayRef = rs.Fields("fldpayref").Value

                    ' SUM over no payments yields NULL, which leaves Payed at 0.
                    If IsDBNull(rs.Fields("invoicepayed").Value) = False Then
                        Payed = rs.Fields("invoicepayed").Value
                    End If
                End If
                rs.Close()
                ' Label for the per-night summary lines, chosen by the customer's language: 0 and
                ' 255 Dutch, 1 French, 2 and 4 English, 3 German, while other values keep the
                ' Dutch default. When no invoice row was found, Customer is Nothing and this call
                ' throws.
                Dim lAdvisedprice As String = "Totaal per nacht"
                Select Case Customer.getLanguage

                    Case 0, 255
                        lAdvisedprice = "Totaal per nacht"
                    Case 1
                        lAdvisedprice = "Total par nuit"
                    Case 2, 4
                        lAdvisedprice = "Total per night"

                    Case 3
                        lAdvisedprice = "Total pro Nacht"

                End Select

                'ADVISED PRICE
                Dim mValue As Integer = 0
                ' mValue is the night count of the current group of lines, with 0 meaning no group
                ' has started yet. mTotal is the sum of quantity times price within that group.
                Dim mTotal As Double = 0



                rs = New ADODB.Recordset
                ' Lines are read in fldsequence order, and the grouping below depends on that
                ' order.
                rs.Open(" SELECT fldcomment,fldarticlenr,flddescription,fldnights,fldqty,fldprice,fldproductid,fldtva from tblinvoicedetail where fldinvoiceid = " & lid & " order by fldsequence;", dbconn, 0, 1)
                Do While rs.EOF = False

                    ' Only non-comment lines feed the grouping, and only while clGlobal.ST1(202)
                    ' is True.
                    If CBool(rs.Fields("fldcomment").Value) = False And clGlobal.ST1(202) = True Then
                        ' Example with lines of 3 nights (2 x 10), 3 nights (1 x 5) and 2 nights
                        ' (1 x 8). The first sets mValue 3 and mTotal 20, and the second raises
                        ' mTotal to 25. The third differs, so a 3-night summary priced 25 goes
                        ' before it and the group restarts at mValue 2, mTotal 8. A first line
                        ' with 0 nights leaves mValue 0.
                        If mValue = 0 Then
                            mValue = rs.Fields("fldnights").Value
                            If mValue > 1 Then
                                mTotal += (rs.Fields("fldqty").Value * rs.Fields("fldprice").Value)
                            End If
                        ElseIf mValue = 1 Then
                            ' Once mValue is 1 it never changes again, so every later line only
                            ' clears mTotal and no further summary line is added.
                            mTotal = 0
                        ElseIf mValue > 1 Then
                            If mValue = rs.Fields("fldnights").Value Then
                                mTotal += (rs.Fields("fldqty").Value * rs.Fields("fldprice").Value)
                            Else
                                ' The summary is a comment line with quantity 6 and the group
                                ' total as its price. It is added ahead of the line that ended the
                                ' group, and as a comment it stays out of the rate totals.
                                detail.Add(New clTemplateDetail(True, "", lAdvisedprice, mValue, 6, mTotal, 0, 0))
                                ' A one-night line ends the grouping for the rest of the document;
                                ' any other count starts a new group with this line's amount.
                                If rs.Fields("fldnights").Value = 1 Then
                                    mValue = 1
                                    mTotal = 0
                                Else
                                    mTotal = rs.Fields("fldqty").Value * rs.Fields("fldprice").Value
                                    mValue = rs.Fields("fldnights").Value
                                End If
                            End If
                        End If

                    End If

                    ' Every row is added, comment or not; fldcomment is converted through the
                    ' Boolean parameter.
                    detail.Add(New clTemplateDetail(rs.Fields("fldcomment").Value, _
                                                    rs.Fields("fldarticlenr").Value, _
                                                    rs.Fields("flddescription").Value, _
                                                    rs.Fields("fldnights").Value, _
                                                    rs.Fields("fldqty").Value, _
                                                    rs.Fields("fldprice").Value, _
                                                   rs.Fields("fldproductid").Value, _
                                                   rs.Fields("fldtva").Value, 0))
                    rs.MoveNext()

                Loop
                rs.Close()

                ' Closes the last open group, so a final group of more than one night also gets
                ' its summary line after the last detail.
                If mValue > 1 And clGlobal.ST1(202) = True Then
                    detail.Add(New clTemplateDetail(True, "", lAdvisedprice, mValue, 6, mTotal, 0, 0))
                End If

                ' Two ways lead to the rate totals. With clGlobal.ST1(4) False, the inclusive
                ' subtotals are summed per rate index and each sum is converted once with
                ' CalcExclTVA. Otherwise each line's converted subtotal is summed and the
                ' inclusive side is derived with CalcInclTVA. Detail lines of 60.50 and 39.50 at
                ' rate 1 give Incl1 100, converted as a whole. Rate indexes outside 1 to 5 count
                ' in no bucket.
                If clGlobal.ST1(4) = False Then
                    For Each mdetail In detail
                        If mdetail.IsComment = False Then

                            Select Case mdetail.getTVA

                                Case 1
                                    Incl1 += mdetail.getSubTotal
                                Case 2
                                    Incl2 += mdetail.getSubTotal
                                Case 3
                                    Incl3 += mdetail.getSubTotal
                                Case 4
                                    Incl4 += mdetail.getSubTotal
                                Case 5
                                    Incl5 += mdetail.getSubTotal
                            End Select

                        End If


                    Next
                    Excl1 = mCommon.CalcExclTVA(Incl1, clGlobal.TVA(1))
                    Excl2 = mCommon.CalcExclTVA(Incl2, clGlobal.TVA(2))
                    Excl3 = mCommon.CalcExclTVA(Incl3, clGlobal.TVA(3))
                    Excl4 = mCommon.CalcExclTVA(Incl4, clGlobal.TVA(4))
                    Excl5 = mCommon.CalcExclTVA(Incl5, clGlobal.TVA(5))
                Else
                    For Each mdetail In detail
                        If mdetail.IsComment = False Then

                            Select Case mdetail.getTVA

                                Case 1
                                    Excl1 += mdetail.getSubTotalEx
                                Case 2
                                    Excl2 += mdetail.getSubTotalEx
                                Case 3
                                    Excl3 += mdetail.getSubTotalEx
                                Case 4
                                    Excl4 += mdetail.getSubTotalEx
                                Case 5
                                    Excl5 += mdetail.getSubTotalEx
                            End Select

                        End If
                    Next
                    Incl1 = mCommon.CalcInclTVA(Excl1, clGlobal.TVA(1))
                    Incl2 = mCommon.CalcInclTVA(Excl2, clGlobal.TVA(2))
                    Incl3 = mCommon.CalcInclTVA(Excl3, clGlobal.TVA(3))
                    Incl4 = mCommon.CalcInclTVA(Excl4, clGlobal.TVA(4))
                    Incl5 = mCommon.CalcInclTVA(Excl5, clGlobal.TVA(5))

                End If

            ElseIf ltype = clGlobal.TemplateType.Ticket Then
                ' For tickets the header query itself sums price times quantity times nights per
                ' rate index 1 to 5. The totals therefore come from the stored lines and not from
                ' the detail list loaded below.
                Dim sql As String = " SELECT fldcustomerid, fldreservationid, flddatetime,fldref1,(select SUM(fldprice*fldqty*fldnights) from tblticketdetail where fldtva = 1 and tblticketdetail.fldticketid = tblticket.fldticketid) as incl1,(select SUM(fldprice*fldqty*fldnights) from tblticketdetail where fldtva = 2 and tblticketdetail.fldticketid = tblticket.fldticketid) as incl2,(select SUM(fldprice*fldqty*fldnights) from tblticketdetail where fldtva = 3 and tblticketdetail.fldticketid = tblticket.fldticketid) as incl3,(select SUM(fldprice*fldqty*fldnights) from tblticketdetail where fldtva = 4 and tblticketdetail.fldticketid = tblticket.fldticketid) as incl4,(select SUM(fldprice*fldqty*fldnights) from tblticketdetail where fldtva = 5 and tblticketdetail.fldticketid = tblticket.fldticketid) as incl5 from tblticket where fldticketid = " & ID & ";"
                Dim rs As New ADODB.Recordset
                rs.Open(sql, dbconn, 0, 1)
                If rs.EOF = False Then

                    ' No contact index is passed, so contact 0 is the addressee and contact 1
                    ' fills the partner fields.
                    Customer = New clCustomer(rs.Fields("fldcustomerid").Value, dbconn)
                    Reservation = New clReservation(rs.Fields("fldreservationid").Value, dbconn)
                    ' The year comes from the ticket timestamp and the number is the ticket id;
                    ' the same timestamp fills both the document date and the pay date.
                    InvoiceYear = Year(rs.Fields("flddatetime").Value)
                    InvoiceNr = ID
                    Documentdate = rs.Fields("flddatetime").Value
                    PayDate = rs.Fields("flddatetime").Value
                    Ref1 = rs.Fields("fldref1").Value
                    Ref2 = ""
                    PayRef = ""

                    ' A rate with no ticket lines sums to NULL and keeps its bucket at 0.
                    If IsDBNull(rs.Fields("incl1").Value) = False Then
                        Incl1 = rs.Fields("incl1").Value
                    End If

                    If IsDBNull(rs.Fields("incl2").Value) = False Then
                        Incl2 = rs.Fields("incl2").Value
                    End If

                    If IsDBNull(rs.Fields("incl3").Value) = False Then
                        Incl3 = rs.Fields("incl3").Value
                    End If

                    If IsDBNull(rs.Fields("incl4").Value) = False Then
                        Incl4 = rs.Fields("incl4").Value
                    End If

                    If IsDBNull(rs.Fields("incl5").Value) = False Then
                        Incl5 = rs.Fields("incl5").Value
                    End If

                    Excl1 = mCommon.CalcExclTVA(Incl1, clGlobal.TVA(1))
                    Excl2 = mCommon.CalcExclTVA(Incl2, clGlobal.TVA(2))
                    Excl3 = mCommon.CalcExclTVA(Incl3, clGlobal.TVA(3))
                    Excl4 = mCommon.CalcExclTVA(Incl4, clGlobal.TVA(4))
                    Excl5 = mCommon.CalcExclTVA(Incl5, clGlobal.TVA(5))

                    ' A ticket counts as fully paid: Payed equals the inclusive total, so
                    ' getUnpayed returns 0 unless the KTP amount is added.
                    Payed = Incl1 + Incl2 + Incl3 + Incl4 + Incl5


                End If
                rs.Close()

                rs = New ADODB.Recordset

                ' Article numbers come from tblproducts. Every ticket line is created as a
                ' non-comment line, and no per-night summary lines are built.
                rs.Open(" SELECT (select fldarticlenr from tblproducts where tblproducts.fldproductid = tblticketdetail.fldproductid) as fldarticlenr, flddescription,fldnights,fldqty,fldprice,fldproductid,fldtva from tblticketdetail where fldticketid = " & lid & " order by fldsequence;", dbconn, 0, 1)
                Do While rs.EOF = False

                    detail.Add(New clTemplateDetail(False, _
                                                    rs.Fields("fldarticlenr").Value, _
                                                    rs.Fields("flddescription").Value, _
                                                    rs.Fields("fldnights").Value, _
                                                    rs.Fields("fldqty").Value, _
                                                    rs.Fields("fldprice").Value, _
                                                   rs.Fields("fldproductid").Value, _
                                                   rs.Fields("fldtva").Value, 0))
                    rs.MoveNext()

                Loop
                rs.Close()

            End If

        End Sub
        ''' <summary>
        ''' Invoices show "year, number" and every other type shows the id.
        ''' </summary>
        Public Overrides Function ToString() As String
            If Type = clGlobal.TemplateType.Invoice Then
                Return InvoiceYear & ", " & InvoiceNr
            Else
                Return ID
            End If
        End Function

        Public Function getCustomer() As clCustomer
            Return Customer
        End Function
        Public Function getReservation() As clReservation
            Return Reservation
        End Function

        Public Function getID() As Long
            Return ID
        End Function
        ''' <summary>
        ''' getID returns text, so CLng converts it back to a number. When no row was loaded,
        ''' Customer is Nothing and the call throws.
        ''' </summary>
        Public Function getCustomerid() As Long
            Return CLng(Customer.getID)
        End Function
        Public Function getReservationid() As Long
            Return Reservation.getID
        End Function

        Public Function getDetail() As List(Of clTemplateDetail)
            Return detail
        End Function

        ''' <summary>
        ''' A total of all inclusive buckets of 0 or more gives an invoice title in the customer's
        ''' language, and a negative total gives a credit note title; lcopy adds a copy marker. A
        ''' language outside the listed values returns "". Any non-invoice type returns "Rekening"
        ''' whatever the language.
        ''' </summary>
        Public Function getDescription(Optional ByVal lcopy As Boolean = False) As String
            If Type = clGlobal.TemplateType.Invoice Then
                If Incl1 + Incl2 + Incl3 + Incl4 + Incl5 >= 0 Then
                    Dim lreturn As String = ""
                    Select Case Customer.getLanguage
                        Case 0
                            If lcopy = False Then
                                lreturn = "Factuur"
                            Else
                                lreturn = "Factuur (Kopie)"
                            End If

                        Case 2, 4
                            If lcopy = False Then
                                lreturn = "Invoice"
                            Else
                                lreturn = "Invoice (copy)"
                            End If

                        Case 1
                            If lcopy = False Then
                                lreturn = "Facture"
                            Else
                                lreturn = "Facture (copy)"
                            End If

                        Case 3
                            If lcopy = False Then
                                lreturn = "Rechnung"
                            Else
                                lreturn = "Rechnung (copy)"
                            End If

                        Case 255
                            If lcopy = False Then
                                lreturn = "Factuur"
                            Else
                                lreturn = "Factuur (Kopie)"
                            End If



                    End Select
                    Return lreturn
                Else
                    Dim lreturn As String = ""
                    Select Case Customer.getLanguage
                        Case 0
                            If lcopy = False Then
                                lreturn = "Creditnota"
                            Else
                                lreturn = "Creditnota  (kopie)"
                            End If


                        Case 2, 4
                            If lcopy = False Then
                                lreturn = "Credit"
                            Else
                                lreturn = "Credit  (copy)"
                            End If

                        Case 1
                            If lcopy = False Then
                                lreturn = "Note de credit"
                            Else
                                lreturn = "Note de credit  (copy)"
                            End If

                        Case 3
                            If lcopy = False Then
                                lreturn = "Credit"
                            Else
                                lreturn = "Credit (copy)"
                            End If

                        Case 255
                            If lcopy = False Then
                                lreturn = "Creditnota"
                            Else
                                lreturn = "Creditnota (kopie)"
                            End If

                    End Select

                    Return lreturn
                End If

            Else
                Return "Rekening"
            End If


        End Function

        ''' <summary>
        ''' Joins the year and the number with a slash and a space, so number 42 ends the text in "/
        ''' 42"; other types return the id as text.
        ''' </summary>
        Public Function getInvoice() As String
            If Type = clGlobal.TemplateType.Invoice Then
                Return InvoiceYear & "/ " & InvoiceNr
            Else
                Return ID

            End If
        End Function
        Public Function getDate() As Date
            Return Documentdate
        End Function
        ''' <summary>
        ''' Uses the same culture-dependent slash as clReservation, and returns "" if formatting
        ''' throws.
        ''' </summary>
        Public Function getDateFormat() As String
            Dim lreturn As String
            Try
                lreturn = Format(Documentdate, "dd/MM/yyyy")
            Catch ex As Exception
                lreturn = ""
            End Try
            Return lreturn
        End Function
        Public Function getPayDate() As Date
            Return PayDate
        End Function

        Public Function getPayDateFormat() As String
            Dim lreturn As String
            Try
                lreturn = Format(PayDate, "dd/MM/yyyy")
            Catch ex As Exception
                lreturn = ""
            End Try
            Return lreturn
        End Function

        ''' <summary>
        ''' Indexes 1 to 5 return one bucket. 0, or any other byte, returns the sum of all five,
        ''' which is how getUnpayed and getFormat_inclKTP ask for the total.
        ''' </summary>
        Public Function getIncl(ByVal lType As Byte) As Double
            Dim lValue As Double = 0
            Select Case lType
                Case 1
                    lValue = Incl1
                Case 2
                    lValue = Incl2
                Case 3
                    lValue = Incl3
                Case 4
                    lValue = Incl4
                Case 5
                    lValue = Incl5
                Case Else
                    lValue = Incl1 + Incl2 + Incl3 + Incl4 + Incl5
            End Select
            Return lValue
        End Function

        Public Function getInclformat(ByVal ltype As Byte) As String
            Dim lIncl As Double = Math.Round(getIncl(ltype), 2)
            Return Format(lIncl, "0.00")


        End Function

        ''' <summary>
        ''' Mirrors getIncl for the exclusive amounts, with the same sum over all five buckets for
        ''' any index outside 1 to 5.
        ''' </summary>
        Public Function getExcl(ByVal lType As Byte) As Double
            Dim lValue As Double = 0
            Select Case lType
                Case 1
                    lValue = Excl1
                Case 2
                    lValue = Excl2
                Case 3
                    lValue = Excl3
                Case 4
                    lValue = Excl4
                Case 5
                    lValue = Excl5
                Case Else
                    lValue = Excl1 + Excl2 + Excl3 + Excl4 + Excl5
            End Select
            Return lValue
        End Function

        Public Function getExclFormat(ByVal lType As Byte) As String
            Dim lIncl As Double = Math.Round(getExcl(lType), 2)
            Return Format(lIncl, "0.00")

        End Function


        ''' <summary>
        ''' The tax part is the inclusive amount minus the exclusive amount of a bucket, or of all
        ''' buckets for other indexes, so Incl1 121 and Excl1 100 give 21.
        ''' </summary>
        Public Function getTVA(ByVal lType As Byte) As Double
            Dim lValue As Double = 0
            Select Case lType
                Case 1
                    lValue = Incl1 - Excl1
                Case 2
                    lValue = Incl2 - Excl2
                Case 3
                    lValue = Incl3 - Excl3
                Case 4
                    lValue = Incl4 - Excl4
                Case 5
                    lValue = Incl5 - Excl5
                Case Else
                    lValue = Incl1 + Incl2 + Incl3 + Incl4 + Incl5 - Excl1 - Excl2 - Excl3 - Excl4 - Excl5
            End Select
            Return lValue
        End Function

        Public Function getTVAFormat(ByVal lType As Byte) As String
            Dim lTVA As Double = Math.Round(getTVA(lType), 2)
            Return Format(lTVA, "0.00")

        End Function

        ''' <summary>
        ''' Rates 1 to 5 read their percent text from clGlobal.ST2 entries 45 to 49 in order; other
        ''' indexes give "?%".
        ''' </summary>
        Public Function getTVAPercentage(ByVal lType As Byte) As String
            Dim lValue As String = ""
            Select Case lType
                Case 1
                    lValue = clGlobal.ST2(45)
                Case 2
                    lValue = clGlobal.ST2(46)
                Case 3
                    lValue = clGlobal.ST2(47)
                Case 4
                    lValue = clGlobal.ST2(48)
                Case 5
                    lValue = clGlobal.ST2(49)
                Case Else
                    lValue = "?"
            End Select
            Return lValue & "%"
        End Function

        Public Function getRef1() As String
            Return Ref1
        End Function
        Public Function getRef2() As String
            Return Ref2
        End Function
        Public Function getPayRef() As String

            Return PayRef
        End Function

        Public Function getPayed() As Double
            Return Payed

        End Function
        Public Function getPayedFormat() As String
            Dim lPayed As Double = Math.Round(getPayed(), 2)
            Return Format(lPayed, "0.00")
        End Function
        ''' <summary>
        ''' The open amount is the total inclusive minus payments, and with lKTP True the getKTP
        ''' amount is added. A total of 200 with 150 paid and a KTP of 3.20 gives 50, or 53.20 with
        ''' lKTP.
        ''' </summary>
        Public Function getUnpayed(Optional lKTP As Boolean = False) As Double
            If lKTP = False Then
                Return getIncl(0) - Payed
            Else
                Return getIncl(0) + getKTP() - Payed
            End If
        End Function

        ''' <summary>
        ''' Rounds the open amount without the KTP amount.
        ''' </summary>
        Public Function getUnpayedformat() As String
            Dim lPayed As Double = Math.Round(getUnpayed(), 2)
            Return Format(lPayed, "0.00")
        End Function

        ''' <summary>
        ''' Counts the days from the pay date to today: positive once it has passed, negative before
        ''' it and 0 on the day itself. The Integer is returned as text, so ten days after the pay
        ''' date it gives "10".
        ''' </summary>
        Public Function getLatePaymentdate() As String
            Dim lDays As Integer = DateDiff(DateInterval.Day, PayDate, Now.Date)
            Return lDays

        End Function

        ''' <summary>
        ''' Takes 2 percent of the total exclusive amount, so 250 exclusive gives 250 / 100 * 2 = 5.
        ''' </summary>
        Public Function getKTP() As Double
            Dim lIncl As Double = Excl1 + Excl2 + Excl3 + Excl4 + Excl5
            lIncl /= 100
            lIncl *= 2
            Return lIncl

        End Function
        Public Function getKTP_Format() As String
            Dim lincl As Double = Math.Round(getKTP, 2)
            Return Format((lincl), "0.00")
        End Function
        ''' <summary>
        ''' Adds the total inclusive and the KTP amount and rounds once after adding, so 200 and
        ''' 3.204 give "203.20".
        ''' </summary>
        Public Function getFormat_inclKTP() As String
            Dim lincl As Double = Math.Round(getIncl(0) + getKTP, 2)

            Return Format((lincl), "0.00")

        End Function
    End Class


    ''' <summary>
    ''' A product with a default price and a rate index; ToString shows the description.
    ''' </summary>
    Public Class clProduct
        Private ID As Long
        Private TVA As Byte
        Private Description As String
        Private Price As Double
        Private Article As String


        Public Sub New(ByVal lID As Long, ByVal lDescription As String, ByVal lArticle As String, ByVal lTVA As Byte, ByVal lPrice As Double)
            ID = lID
            TVA = lTVA
            Description = lDescription
            Article = lArticle
            Price = lPrice

        End Sub

        Public Overrides Function ToString() As String
            Return Description
        End Function

        Public Function getID() As Long
            Return ID
        End Function

        Public Function getTVA() As Byte
            Return TVA
        End Function
        Public Function GetDefaultPrice() As Double
            Return Price
        End Function
        ''' <summary>
        ''' Rounds the default price to 2 decimals half-to-even and writes it with two decimals.
        ''' </summary>
        Public Function GetFormatDefaultPrice() As String
            Dim lprice As Double = Math.Round(Price, 2)
            Return Format((lprice), "0.00")
        End Function
        Public Function getArticle() As String
            Return Article
        End Function


    End Class

    ''' <summary>
    ''' A device's readings kept as named string parameters. The getters look up fixed keys, so a
    ''' missing key throws KeyNotFoundException, and a dictionary that was never set throws
    ''' NullReferenceException.
    ''' </summary>
    Public Class Campere

        Property campereparameters As Dictionary(Of String, String)
        Property deviceid As Long
        Property devicetype As String

        ''' <summary>
        ''' The text under "enabled" is converted to Boolean on return. "True" or "False" work in
        ''' any letter case, numeric text counts as True unless it is 0, and other text throws.
        ''' </summary>
        Public Function GetOnOff() As Boolean
            Dim LOnOFF As String = campereparameters.Item("enabled")
            Return LOnOFF
        End Function

        ''' <summary>
        ''' Val reads the leading number and stops at the first character it cannot use, always
        ''' taking a dot as the decimal mark. "12.5kWh" gives 12.5, "1,5" gives 1, and text without
        ''' a leading number gives 0.
        ''' </summary>
        Public Function getValue() As Decimal
            Dim lvalue As String = campereparameters.Item("metercounter")

            Return Val(lvalue)

        End Function

        ''' <summary>
        ''' Parses the "power" entry with the same Val rules as getValue and stores the result in a
        ''' Decimal before returning it.
        ''' </summary>
        Public Function getPower() As Decimal
            Dim lPower As Decimal
            Dim lvalue As String = campereparameters.Item("power")

            lPower = Val(lvalue)

            Return lPower
        End Function

    End Class

End Class
