' The reservation that the floor plan (frmLayout) keeps per object and the planning grid
' (frmPlanning) keeps in each cell it covers; the grid shows its text (customer, or the info of a
' stay without customer).
Public Class clLibrary
    Public Class OBJRES
        Private ReadOnly ReservationID, ObjectID, CustomerID, TOID As Long
        Private ReadOnly BeginDate, EndDate As Date
        Private ReadOnly Customer, Info, TariffName As String
        Private ReadOnly Status, Adults, Child1, Child2 As Integer
        Private ReadOnly Fixed, LateDeparture As Boolean

        Public Sub New(lReservationID As Long, lObjectID As Long, lBegin As Date, lEnd As Date, lCustomerID As Long, lCustomer As String,
                       lStatus As Integer, lFixed As Boolean, lTOID As Long, lChangeDate As Date, lInfo As Object, lAdults As Integer,
                       lChild1 As Integer, lChild2 As Integer, lTariffID As Long, lTariffName As Object, lLateDeparture As Boolean)
            ReservationID = lReservationID : ObjectID = lObjectID : BeginDate = lBegin : EndDate = lEnd
            CustomerID = lCustomerID : Customer = lCustomer : Status = lStatus : Fixed = lFixed : TOID = lTOID
            Info = "" & lInfo.ToString : Adults = lAdults : Child1 = lChild1 : Child2 = lChild2
            TariffName = "" & lTariffName.ToString : LateDeparture = lLateDeparture
        End Sub

        Public Overrides Function ToString() As String
            If CustomerID <> 0 AndAlso Customer <> "" Then Return Customer
            If Info <> "" Then Return Info
            Return CStr(ReservationID)
        End Function

        Public Function GetReservationid() As Long
            Return ReservationID
        End Function
        Public Function getResnr() As String
            Return CStr(ReservationID)
        End Function
        Public Function getObject() As Long
            Return ObjectID
        End Function
        Public Function GetBegindate() As Date
            Return BeginDate
        End Function
        Public Function GetEndDate() As Date
            Return EndDate
        End Function
        Public Function GetCustomerid() As Long
            Return CustomerID
        End Function
        Public Function GetCustomer() As String
            Return Customer
        End Function
        Public Function getreservationstatus() As Integer
            Return Status
        End Function
        Public Function GetFixed() As Boolean
            Return Fixed
        End Function
        Public Function getTO() As Long
            Return TOID
        End Function
        Public Function getInfo() As String
            Return Info
        End Function
        Public Function getAdults() As Integer
            Return Adults
        End Function
        Public Function getChild1() As Integer
            Return Child1
        End Function
        Public Function getChild2() As Integer
            Return Child2
        End Function
        Public Function getPersons() As Integer
            Return Adults + Child1 + Child2
        End Function
        Public Function getTariffName() As String
            Return TariffName
        End Function
        Public Function getLateDeparture() As Boolean
            Return LateDeparture
        End Function
    End Class
End Class

''' <summary>Floor-plan settings (frmLayout) that have no S1/S2 name in JalveRix: ids in tblsettings1
''' (read as ST1) and tblsettings2 (read as ST2) beyond the ones S1 and S2 use.</summary>
Friend Enum userSetting
    Reservation_keepdaytillmidnight = 336 'ST1: arrival and departure day both count as present
    print_scale_a4 = 337 'ST1: print the floor plan unscaled instead of fitted to A4
    Reservation_selecttime = 295 'ST2: hour after which departing stays leave the floor plan
    layout_viewscale = 296 'ST2: label font scale in tenths (below 10: 15)
End Enum
