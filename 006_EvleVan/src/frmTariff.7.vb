Imports JalveRix.clGlobal
Partial Public Class frmTariff
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a discount label to its method. Labels must match Setdiscount's output exactly, or a
    ''' saved tariff won't read back as the same method.
    ''' </summary>
    Private Function GetDiscount(ByVal lString As String) As enDiscountMethods
        ' This is the result for any label not listed below, and for one whose check fails
        ' part-way.
        GetDiscount = 0
        Try
            ' Trim turns Nothing into an empty string, so Nothing, empty and all-blank input all
            ' give discount_none.
            If (Trim(lString).Length = 0) Then
                GetDiscount = enDiscountMethods.discount_none
            ElseIf (lString = "10/14") Then
                GetDiscount = enDiscountMethods.discount_10_14
            ElseIf (lString = "11/14") Then
                GetDiscount = enDiscountMethods.discount_11_14
            ElseIf (lString = "6/7") Then
                GetDiscount = enDiscountMethods.discount_6_7
            ElseIf (lString = "4/5") Then
                GetDiscount = enDiscountMethods.discount_4_5
            ElseIf (lString = "3/4") Then
                GetDiscount = enDiscountMethods.discount_3_4
            ElseIf (lString = "10%") Then
                GetDiscount = enDiscountMethods.discount_10_procent
            ElseIf (lString = "15%") Then
                GetDiscount = enDiscountMethods.discount_15_procent
            ElseIf (lString = "20%") Then
                GetDiscount = enDiscountMethods.discount_20_procent
            ElseIf (lString = "25%") Then
                GetDiscount = enDiscountMethods.discount_25_procent
            ElseIf (lString = "7/8") Then
                GetDiscount = enDiscountMethods.discount_7_8
            ElseIf (lString = "14/16") Then
                GetDiscount = enDiscountMethods.discount_14_16
            ElseIf (lString = "12/14") Then
                GetDiscount = enDiscountMethods.discount_12_14
            ElseIf (lString = "6/8") Then
                GetDiscount = enDiscountMethods.discount_6_8
            End If
        Catch ex As Exception
            ' The error is reported and the function returns whatever value was set before the
            ' failure.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try

    End Function
    ''' <summary>
    ''' Reverse of GetDiscount; each label produced here must also be listed there.
    ''' </summary>
    Private Function Setdiscount(ByVal value As enDiscountMethods) As String
        ' This value is kept only if the Select fails; a blank result still reads back as
        ' discount_none.
        Setdiscount = " "
        Try
            Select Case value
                Case enDiscountMethods.discount_10_14
                    Setdiscount = "10/14"
                Case enDiscountMethods.discount_11_14
                    Setdiscount = "11/14"
                Case enDiscountMethods.discount_6_7
                    Setdiscount = "6/7"
                Case enDiscountMethods.discount_4_5
                    Setdiscount = "4/5"
                Case enDiscountMethods.discount_3_4
                    Setdiscount = "3/4"
                Case enDiscountMethods.discount_10_procent
                    Setdiscount = "10%"
                Case enDiscountMethods.discount_15_procent
                    Setdiscount = "15%"
                Case enDiscountMethods.discount_20_procent
                    Setdiscount = "20%"
                Case enDiscountMethods.discount_25_procent
                    Setdiscount = "25%"
                Case enDiscountMethods.discount_7_8
                    Setdiscount = "7/8"
                Case enDiscountMethods.discount_14_16
                    Setdiscount = "14/16"
                Case enDiscountMethods.discount_12_14
                    Setdiscount = "12/14"
                Case enDiscountMethods.discount_6_8
                    Setdiscount = "6/8"
                ' discount_none and unknown values give "", which GetDiscount turns back into
                ' discount_none.
                Case Else
                    Setdiscount = ""
            End Select
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Function

    ''' <summary>
    ''' Maps a tariff line label to its default-value type. Branches are tried in order and the
    ''' first match wins, so a label equal to two tests always gets the earlier one.
    ''' </summary>
    Private Function GetDefault(ByVal lString As String) As enDefaultValue
        ' This is the result for labels not listed below.
        GetDefault = 0
        Try
            ' Nothing, empty and all-blank labels mean Notused.
            If (Trim(lString).Length = 0) Then
                GetDefault = enDefaultValue.Notused
            ElseIf (lString = IIf(_ML, _TL(2953), "Object")) Then
                GetDefault = enDefaultValue.object_booking
            ElseIf (lString = "Object (enkel telling)") Then
                GetDefault = enDefaultValue.object_count
            ElseIf (lString = IIf(_ML, _TL(2954), "Personen")) Then
                GetDefault = enDefaultValue.persons
            ElseIf (lString = IIf(_ML, _TL(2955), "Volwassenen")) Then
                GetDefault = enDefaultValue.adults
            ElseIf (lString = IIf(_ML, _TL(2956), "Kind 1")) Then
                GetDefault = enDefaultValue.children_1
            ElseIf (lString = IIf(_ML, _TL(2957), "Kind 2")) Then
                GetDefault = enDefaultValue.children_2
            ElseIf (lString = IIf(_ML, _TL(3221), "Volw. + Kind1")) Then
                GetDefault = enDefaultValue.adults_childrenone
            ElseIf (lString = "Volw. + Kind1 - 2") Then
                GetDefault = enDefaultValue.adults_childrenone_min2
            ElseIf (lString = "Volw. + Kind1 - 4") Then
                GetDefault = enDefaultValue.adults_childrenone_min4
            ElseIf (lString = IIf(_ML, _TL(2958), "1")) Then
                GetDefault = enDefaultValue.NR_1
            ElseIf (lString = IIf(_ML, _TL(2959), "2")) Then
                GetDefault = enDefaultValue.NR_2
            ElseIf (lString = IIf(_ML, _TL(2960), "3")) Then
                GetDefault = enDefaultValue.NR_3
            ElseIf (lString = IIf(_ML, _TL(2961), "4")) Then
                GetDefault = enDefaultValue.NR_4
            ElseIf (lString = IIf(_ML, _TL(2962), "5")) Then
                GetDefault = enDefaultValue.NR_5
            ElseIf (lString = "6") Then
                GetDefault = enDefaultValue.NR_6
            ElseIf (lString = "7") Then
                GetDefault = enDefaultValue.NR_7
            ElseIf (lString = "8") Then
                GetDefault = enDefaultValue.NR_8
            ElseIf (lString = "9") Then
                GetDefault = enDefaultValue.NR_9
            ElseIf (lString = "10") Then
                GetDefault = enDefaultValue.NR_10
            ElseIf (lString = IIf(_ML, _TL(2963), "Nachten")) Then
                GetDefault = enDefaultValue.Nights
            ElseIf (lString = IIf(_ML, _TL(2964), "Kinderen")) Then
                GetDefault = enDefaultValue.children
            ElseIf (lString = IIf(_ML, _TL(2965), "Personen - 2")) Then
                GetDefault = enDefaultValue.persons_min_2
            ElseIf (lString = IIf(_ML, _TL(2966), "Personen - 4")) Then
                GetDefault = enDefaultValue.persons_min_4
            ElseIf (lString = IIf(_ML, _TL(2967), "Volwassenen - 2")) Then
                GetDefault = enDefaultValue.adults_min_2
            ElseIf (lString = IIf(_ML, _TL(2968), "Volwassenen - 4")) Then
                GetDefault = enDefaultValue.adults_min_4
            ElseIf (lString = IIf(_ML, _TL(2969), "Kinderen - 2")) Then
                GetDefault = enDefaultValue.children_min_2
            ElseIf (lString = IIf(_ML, _TL(2970), "Kinderen - 4")) Then
                GetDefault = enDefaultValue.children_min_4
            ElseIf (lString = IIf(_ML, _TL(2971), "Voorkeur")) Then
                GetDefault = enDefaultValue.favoure
            ElseIf (lString = IIf(_ML, _TL(2972), "Verzekering")) Then
                GetDefault = enDefaultValue.Insurance
            ElseIf (lString = IIf(_ML, _TL(3223), "Extra nacht")) Then
                GetDefault = enDefaultValue.Extranight
            ElseIf (lString = "Nachten - 3") Then
                GetDefault = enDefaultValue.nights_min_3
            ElseIf (lString = "Nachten - 4") Then
                GetDefault = enDefaultValue.nights_min_4
            ElseIf (lString = "Nachten - 5") Then
                GetDefault = enDefaultValue.nights_min_5
            ElseIf (lString = "Nachten - 7") Then
                GetDefault = enDefaultValue.nights_min_7
            ElseIf (lString = "Nachten - 10") Then
                GetDefault = enDefaultValue.nights_min_10
            ElseIf (lString = "Nachten - 14") Then
                GetDefault = enDefaultValue.nights_min_14
            ElseIf (lString = "Huisdieren") Then
                GetDefault = enDefaultValue.pets
            ElseIf (lString = "Huisdieren - 1") Then
                GetDefault = enDefaultValue.one_pets

            ElseIf (lString = "Extra m²") Then
                GetDefault = enDefaultValue.extra_m2
            ElseIf (lString = "Korting") Then
                ' "Korting" here and "korting" further down give different values and differ only
                ' by case, so the comparison must stay case-sensitive for the lower one to be
                ' reachable.
                GetDefault = enDefaultValue.discount
            ElseIf (lString = "week") Then
                GetDefault = enDefaultValue.week
            ElseIf (lString = "weekend") Then
                GetDefault = enDefaultValue.weekend
            ElseIf (lString = "midweek") Then
                GetDefault = enDefaultValue.midweek
            ElseIf (lString = "restdagen") Then
                GetDefault = enDefaultValue.restday
            ElseIf (lString = "vaste korting vanaf 7 dagen") Then
                GetDefault = enDefaultValue.vaste_korting_per_week
            ElseIf (lString = "Reserveringkost") Then
                GetDefault = enDefaultValue.reservation_costs
            ElseIf (lString = "kost vanaf 1 dag") Then
                GetDefault = enDefaultValue.kost_vanaf_1dag
            ElseIf (lString = "kost vanaf 2 dagen") Then
                GetDefault = enDefaultValue.kost_vanaf_2dagen
            ElseIf (lString = "kost vanaf 3 dagen") Then
                GetDefault = enDefaultValue.kost_vanaf_3dagen
            ElseIf (lString = "kost vanaf 4 dagen") Then
                GetDefault = enDefaultValue.kost_vanaf_4dagen
            ElseIf (lString = "kost vanaf 5 dagen") Then
                GetDefault = enDefaultValue.kost_vanaf_1dag_min_5
            ElseIf (lString = "Verzekering (Schade)") Then
                GetDefault = enDefaultValue.booking_empty
            ElseIf (lString = "Object (7n)") Then
                GetDefault = enDefaultValue.booking_7days_minimum
            ElseIf (lString = "Object (<>7n)") Then
                GetDefault = enDefaultValue.object_not7_days_minimum
            ElseIf (lString = "vroegboek") Then
                GetDefault = enDefaultValue.vroegboek_percent
            ElseIf (lString = "vroegboek (vast bedrag)") Then
                GetDefault = enDefaultValue.vroegboek_vastebedrag

            ElseIf (lString = "Sleutels") Then
                GetDefault = enDefaultValue.Sleutels
            ElseIf (lString = "Sleutels - 1") Then
                GetDefault = enDefaultValue.Sleutels_min_1
            ElseIf (lString = "Sleutel 1") Then
                GetDefault = enDefaultValue.Sleutel1
            ElseIf (lString = "Sleutel 2") Then
                GetDefault = enDefaultValue.Sleutel2
            ElseIf (lString = "Sleutel 3") Then
                GetDefault = enDefaultValue.Sleutel3
            ElseIf (lString = "Sleutel 4") Then
                GetDefault = enDefaultValue.Sleutel4
            ElseIf (lString = "Sleutel 5") Then
                GetDefault = enDefaultValue.Sleutel5
            ElseIf (lString = "1 inbegrepen") Then
                GetDefault = enDefaultValue.one_pers_costs_inbegrepen
            ElseIf (lString = "per beginnende 7 dagen") Then
                GetDefault = enDefaultValue.per_beginnende_7_dagen
            ElseIf (lString = "korting 60 +") Then
                GetDefault = enDefaultValue.discount60plus
            ElseIf (lString = "korting") Then
                GetDefault = enDefaultValue.discount_and_charge

            ElseIf (lString = "terugkerend 1 jaar") Then
                GetDefault = enDefaultValue.discount_and_charge
            ElseIf (lString = "terugkerende 2 jaar") Then
                GetDefault = enDefaultValue.terugkerende_2_jaar
            End If
        Catch ex As Exception
            ' The error is reported and the result stays at the last value set before the failure.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Function

End Class
