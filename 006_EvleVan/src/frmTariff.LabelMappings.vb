' Converts between the text labels shown in the tariff grids and the enum values behind them, so a
' label chosen or saved as text can be turned back into a discount method or a default-value type.
' GetDiscount and Setdiscount form a matched pair over fixed labels: Setdiscount writes the label
' for a discount method and GetDiscount reads it back by exact string comparison. GetDefault reads
' the labels offered in the price grid's default column, whose combo list the form's constructor
' builds from the same texts and _TL lookups. All three report errors through the form's mysql
' error handler and return whatever result was set before the failure.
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
        ' Only the blank test trims; every other test compares the label as given, so "10/14 "
        ' with a trailing space passes the blank test (length 5), matches no branch and returns 0.
        Try
            ' Trim turns Nothing into an empty string, so Nothing, empty and all-blank input all
            ' give _nothing.
            If (Trim(lString).Length = 0) Then
                GetDiscount = enDiscountMethods._nothing
            ElseIf (lString = "10/14") Then
                ' No two tests below share a label, so the order of this chain does not change
                ' which method a label gets.
                GetDiscount = enDiscountMethods._1014
            ElseIf (lString = "11/14") Then
                GetDiscount = enDiscountMethods._1114
            ElseIf (lString = "6/7") Then
                GetDiscount = enDiscountMethods._67
            ElseIf (lString = "4/5") Then
                GetDiscount = enDiscountMethods._45
            ElseIf (lString = "3/4") Then
                GetDiscount = enDiscountMethods._34
            ElseIf (lString = "10%") Then
                ' Percentage labels are matched whole, including the % sign; "10" on its own
                ' matches nothing and stays 0.
                GetDiscount = enDiscountMethods._p10
            ElseIf (lString = "15%") Then
                GetDiscount = enDiscountMethods._p15
            ElseIf (lString = "20%") Then
                GetDiscount = enDiscountMethods._p20
            ElseIf (lString = "25%") Then
                GetDiscount = enDiscountMethods._p25
            ElseIf (lString = "7/8") Then
                GetDiscount = enDiscountMethods._78
            ElseIf (lString = "14/16") Then
                GetDiscount = enDiscountMethods._1416
            ElseIf (lString = "12/14") Then
                GetDiscount = enDiscountMethods._1214
            ElseIf (lString = "6/8") Then
                GetDiscount = enDiscountMethods._68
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
        ' _nothing.
        Setdiscount = " "
        ' Select Case tests the enum value directly, and each listed member maps to one fixed
        ' label. Unlike GetDefault, no label here goes through _TL, so the text is the same in
        ' every interface language.
        Try
            Select Case value
                ' Example: _1014 gives "10/14", and GetDiscount("10/14") gives _1014 back, so the
                ' pair round-trips.
                Case enDiscountMethods._1014
                    Setdiscount = "10/14"
                Case enDiscountMethods._1114
                    Setdiscount = "11/14"
                Case enDiscountMethods._67
                    Setdiscount = "6/7"
                Case enDiscountMethods._45
                    Setdiscount = "4/5"
                Case enDiscountMethods._34
                    Setdiscount = "3/4"
                Case enDiscountMethods._p10
                    ' The percentage members get labels ending in %, which GetDiscount must match
                    ' character for character.
                    Setdiscount = "10%"
                Case enDiscountMethods._p15
                    Setdiscount = "15%"
                Case enDiscountMethods._p20
                    Setdiscount = "20%"
                Case enDiscountMethods._p25
                    Setdiscount = "25%"
                Case enDiscountMethods._78
                    Setdiscount = "7/8"
                Case enDiscountMethods._1416
                    Setdiscount = "14/16"
                Case enDiscountMethods._1214
                    Setdiscount = "12/14"
                Case enDiscountMethods._68
                    Setdiscount = "6/8"
                ' _nothing and unknown values give "", which GetDiscount turns back into
                ' _nothing.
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
        ' Translatable labels are compared against IIf(_ML, _TL(n), text). When _ML is set, the
        ' label must equal the _TL entry; otherwise it must equal the fixed text. The constructor
        ' builds the default column's combo list from the same expressions, so a label picked
        ' there matches here in either mode. IIf evaluates both arguments, so _TL is called on
        ' each tested branch whatever _ML is.
        Try
            ' Nothing, empty and all-blank labels mean Default_0.
            If (Trim(lString).Length = 0) Then
                ' The combo list starts with a single-space entry, and choosing it arrives here
                ' through the trim test.
                GetDefault = enDefaultValue.Default_0
            ElseIf (lString = IIf(_ML, _TL(2953), "Object")) Then
                GetDefault = enDefaultValue.Objecten
            ElseIf (lString = "Object (enkel telling)") Then
                ' This label and the other plain-text ones below are compared without _TL, so they
                ' match the same text in either mode. The constructor also adds them untranslated.
                GetDefault = enDefaultValue.enObjectMinusExclude
            ElseIf (lString = IIf(_ML, _TL(2954), "Personen")) Then
                GetDefault = enDefaultValue.Personen
            ElseIf (lString = IIf(_ML, _TL(2955), "Volwassenen")) Then
                GetDefault = enDefaultValue.adults
            ElseIf (lString = IIf(_ML, _TL(2956), "Kind 1")) Then
                GetDefault = enDefaultValue.Child_1
            ElseIf (lString = IIf(_ML, _TL(2957), "Kind 2")) Then
                GetDefault = enDefaultValue.Child_2
            ElseIf (lString = IIf(_ML, _TL(3221), "Volw. + Kind1")) Then
                GetDefault = enDefaultValue.AdultsChild1
            ElseIf (lString = "Volw. + Kind1 - 2") Then
                GetDefault = enDefaultValue.AdultsChild1minus2
            ElseIf (lString = "Volw. + Kind1 - 4") Then
                GetDefault = enDefaultValue.AdultsChild1minus4
            ElseIf (lString = IIf(_ML, _TL(2958), "1")) Then
                ' When _ML is on, the label "1" reaches Default_1 only if _TL(2958) returns "1";
                ' otherwise it matches no later branch and the result stays 0.
                GetDefault = enDefaultValue.Default_1
            ElseIf (lString = IIf(_ML, _TL(2959), "2")) Then
                GetDefault = enDefaultValue.Default_2
            ElseIf (lString = IIf(_ML, _TL(2960), "3")) Then
                GetDefault = enDefaultValue.Default_3
            ElseIf (lString = IIf(_ML, _TL(2961), "4")) Then
                GetDefault = enDefaultValue.Default_4
            ElseIf (lString = IIf(_ML, _TL(2962), "5")) Then
                GetDefault = enDefaultValue.Default_5
            ElseIf (lString = "6") Then
                ' From 6 to 10 the digits are compared as plain text, whatever _ML is.
                GetDefault = enDefaultValue.Default_6
            ElseIf (lString = "7") Then
                GetDefault = enDefaultValue.Default_7
            ElseIf (lString = "8") Then
                GetDefault = enDefaultValue.Default_8
            ElseIf (lString = "9") Then
                GetDefault = enDefaultValue.Default_9
            ElseIf (lString = "10") Then
                GetDefault = enDefaultValue.Default_10
            ElseIf (lString = IIf(_ML, _TL(2963), "Nachten")) Then
                GetDefault = enDefaultValue.Nights
            ElseIf (lString = IIf(_ML, _TL(2964), "Kinderen")) Then
                GetDefault = enDefaultValue.Child
            ElseIf (lString = IIf(_ML, _TL(2965), "Personen - 2")) Then
                GetDefault = enDefaultValue.PersonsMinus2
            ElseIf (lString = IIf(_ML, _TL(2966), "Personen - 4")) Then
                GetDefault = enDefaultValue.PersonsMinus4
            ElseIf (lString = IIf(_ML, _TL(2967), "Volwassenen - 2")) Then
                GetDefault = enDefaultValue.AdultsMinus2
            ElseIf (lString = IIf(_ML, _TL(2968), "Volwassenen - 4")) Then
                GetDefault = enDefaultValue.AdultsMinus4
            ElseIf (lString = IIf(_ML, _TL(2969), "Kinderen - 2")) Then
                GetDefault = enDefaultValue.ChildrenMinus2
            ElseIf (lString = IIf(_ML, _TL(2970), "Kinderen - 4")) Then
                GetDefault = enDefaultValue.ChildrenMinus4
            ElseIf (lString = IIf(_ML, _TL(2971), "Voorkeur")) Then
                GetDefault = enDefaultValue.VoorkeursObject
            ElseIf (lString = IIf(_ML, _TL(2972), "Verzekering")) Then
                GetDefault = enDefaultValue.Insurance
            ElseIf (lString = IIf(_ML, _TL(3223), "Extra nacht")) Then
                GetDefault = enDefaultValue.Extranight
            ElseIf (lString = "Nachten - 3") Then
                ' Because every test is whole-string equality, "Nachten - 3" does not stop at the
                ' earlier "Nachten" branch and reaches ExtraNights3 here; the same holds for the
                ' other "- n" variants.
                GetDefault = enDefaultValue.ExtraNights3
            ElseIf (lString = "Nachten - 4") Then
                GetDefault = enDefaultValue.ExtraNights4
            ElseIf (lString = "Nachten - 5") Then
                GetDefault = enDefaultValue.ExtraNights5
            ElseIf (lString = "Nachten - 7") Then
                GetDefault = enDefaultValue.ExtraNights7
            ElseIf (lString = "Nachten - 10") Then
                GetDefault = enDefaultValue.ExtraNights10
            ElseIf (lString = "Nachten - 14") Then
                GetDefault = enDefaultValue.ExtraNights14
            ElseIf (lString = "Huisdieren") Then
                ' The pet labels are added to the combo only when ST1(229) is on, but this mapping
                ' has no such check, so the labels map whatever the setting.
                GetDefault = enDefaultValue.Animals
            ElseIf (lString = "Huisdieren - 1") Then
                GetDefault = enDefaultValue.AnimalsMinus1

            ElseIf (lString = "Extra m²") Then
                ' The label contains the superscript-two character, so a label typed with a plain
                ' "2" does not match and returns 0.
                GetDefault = enDefaultValue.DefaultObjectSize
            ElseIf (lString = "Korting") Then
                ' "Korting" here and "korting" further down give different values and differ only
                ' by case, so the comparison must stay case-sensitive for the lower one to be
                ' reachable.
                GetDefault = enDefaultValue.korting
            ElseIf (lString = "week") Then
                ' The constructor offers week to restdagen only when ST1(87) is on, but GetDefault
                ' maps them regardless of that setting.
                GetDefault = enDefaultValue.week
            ElseIf (lString = "weekend") Then
                GetDefault = enDefaultValue.weekend
            ElseIf (lString = "midweek") Then
                GetDefault = enDefaultValue.midweek
            ElseIf (lString = "restdagen") Then
                GetDefault = enDefaultValue.RestDagen
            ElseIf (lString = "vaste korting vanaf 7 dagen") Then
                GetDefault = enDefaultValue.kortingfixed7
            ElseIf (lString = "Reserveringkost") Then
                GetDefault = enDefaultValue.Reservationcost
            ElseIf (lString = "kost vanaf 1 dag") Then
                GetDefault = enDefaultValue.ReservationCost1
            ElseIf (lString = "kost vanaf 2 dagen") Then
                GetDefault = enDefaultValue.ReservationCost2
            ElseIf (lString = "kost vanaf 3 dagen") Then
                GetDefault = enDefaultValue.ReservationCost3
            ElseIf (lString = "kost vanaf 4 dagen") Then
                GetDefault = enDefaultValue.ReservationCost4
            ElseIf (lString = "kost vanaf 5 dagen") Then
                GetDefault = enDefaultValue.Reservationcost5
            ElseIf (lString = "Verzekering (Schade)") Then
                GetDefault = enDefaultValue.DammageInsurance
            ElseIf (lString = "Object (7n)") Then
                GetDefault = enDefaultValue.Object_7
            ElseIf (lString = "Object (<>7n)") Then
                GetDefault = enDefaultValue.Object_7x
            ElseIf (lString = "vroegboek") Then
                GetDefault = enDefaultValue.earlybooking
            ElseIf (lString = "vroegboek (vast bedrag)") Then
                GetDefault = enDefaultValue.earlybookingfixed

            ElseIf (lString = "Sleutels") Then
                GetDefault = enDefaultValue.enKeyQTY
            ElseIf (lString = "Sleutels - 1") Then
                GetDefault = enDefaultValue.enKeyQTYMinus1
            ElseIf (lString = "Sleutel 1") Then
                ' Each single-key label maps to its own member, from enKey1 to enKey5. The count
                ' labels "Sleutels" and "Sleutels - 1" above are separate values.
                GetDefault = enDefaultValue.enKey1
            ElseIf (lString = "Sleutel 2") Then
                GetDefault = enDefaultValue.enKey2
            ElseIf (lString = "Sleutel 3") Then
                GetDefault = enDefaultValue.enKey3
            ElseIf (lString = "Sleutel 4") Then
                GetDefault = enDefaultValue.enKey4
            ElseIf (lString = "Sleutel 5") Then
                GetDefault = enDefaultValue.enKey5
            ElseIf (lString = "1 inbegrepen") Then
                GetDefault = enDefaultValue.OneIncluded
            ElseIf (lString = "per beginnende 7 dagen") Then
                GetDefault = enDefaultValue.enStartAt7
            ElseIf (lString = "korting 60 +") Then
                GetDefault = enDefaultValue.en60plus
            ElseIf (lString = "korting") Then
                ' Two labels reach encusRecur1: this one and "terugkerend 1 jaar" below, so the
                ' result alone cannot show which label was read.
                GetDefault = enDefaultValue.encusRecur1

            ElseIf (lString = "terugkerend 1 jaar") Then
                GetDefault = enDefaultValue.encusRecur1
            ElseIf (lString = "terugkerende 2 jaar") Then
                ' This label ends in "terugkerende", unlike the one-year label, and matching is
                ' exact. The spelling here must stay the same as in the constructor's combo list.
                GetDefault = enDefaultValue.encusRecur2
            End If
        Catch ex As Exception
            ' The error is reported and the result stays at the last value set before the failure.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Function

End Class
