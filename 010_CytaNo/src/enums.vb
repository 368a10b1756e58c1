''' <summary>
''' Holds the numeric codes that select a statistic and the time unit of a chart's x axis. setChartX
''' switches on XChart to size the chart axis and the grid.
''' </summary>
Module Enums

    ''' <summary>
    ''' Every member has an explicit value and 3 is unused, so each statistic is identified by its
    ''' number, not its position.
    ''' </summary>
    Public Enum TypeStatistic
        _Reservations = 1
        _Input = 2
        _Persons = 4
        _AverageDuration = 5
        _AverageInput = 6
        _UsedObjects = 7
        _AveragePerReservation = 8
        '9 = qty
        _QTYArrDep = 9
        _NewCustomer = 10
        _OldCustomer = 11
        _CustomerCoeffient = 12
        _AverageAge = 13
        _AverageAgeAll = 14
        _AgeGroup = 15
        _AveragePersonsPerReservation = 16
        _Internet = 17
        _Manual = 18
        _InternetCoefficient = 19
        _Total = 20
        _Advertising = 21
        _Occupation = 22
        _TotalAllReservation = 23
        _CountNights = 24
        _CountNightPersons = 25

    End Enum

    Public Enum XChart
        Week = 1
        ''' <summary>
        ''' Month and quarter take 2 and 3 implicitly, counting on from Week = 1.
        ''' </summary>
        Month
        quarter
    End Enum

End Module
