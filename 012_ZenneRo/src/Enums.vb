''' <summary>
''' Switches (ST1 indexes) that show or hide the add-on parts of the reservation card. Where the
''' settings enum S1 names the same switch, its index is taken; GARAGE and LateDeparture have no
''' S1 entry and get free indexes of their own.
''' </summary>
Public Enum enStatusAddon
    EMPROVISION = S1.WarrantyInUse
    ENERGY = S1.UseEnergy
    GARAGE = 336
    RENTING = S1.enRentingProducts
    ANIMAL = S1.enAnimalCountOnReservation
    BELGIUM = S1.EnSmartCardLicence
    LUXEMBURG = S1.enFicheLuxemburg
    HOUSEKEEPING = S1.enHotelService
    LateDeparture = 337
End Enum

''' <summary>Module switches (ST1 indexes).</summary>
Public Enum enModule
    Agenda = S1.enUseAgenda
    CompuBonus = S1.enCompuBonus
End Enum

''' <summary>Default values of the reservation card (ST2 indexes).</summary>
Public Enum enStatusVariable
    ReservationTypeClient = S2.DefaultReservationType
    ResStatusDEFAULT = S2.enDefaultReservationStatus
    TYPEPROFORMAENVELOPPE = S2.enEnveloppeDocument
End Enum

''' <summary>Print option passed with a document print; 0 leaves the document as it is.</summary>
Public Enum enPrint
    NREJECTLAYOUT = 0
End Enum

''' <summary>
''' Kinds of bckCheck.StatusUpdate; the values are the cases frmReservation's handler colours
''' (0 e-warranty, 1 CompuBonus, 2 keys, 4 extra persons, 5 reservation notes).
''' </summary>
Public Enum enumBackupStatusTypes As Byte
    GuaranteeRegistered = 0
    PayByCard = 1
    CardsRegistered = 2
    NotesRegistered = 5
    EaterRegistered = 4
End Enum

''' <summary>
''' Kinds of bckCheck.DataUpdate: 1 colours the payment button from "0", "1" or "2"; 0 is a plain
''' message that changes nothing.
''' </summary>
Public Enum enumBackupupdateTypes As Byte
    invoiceValue = 0
    reservationStatus = 1
End Enum

''' <summary>Reservation type of key-only reservations, left out of customer history counts.</summary>
Public Enum TypeReservation
    KeyReservation = 12
End Enum
