' The control bytes of the phone system's framing (ASCII): a frame is STX text ETX, each frame and
' each enquiry is answered with ACK (taken) or NACK (refused).
Public Enum Communicatie
    STX = 2
    ETX = 3
    ENQ = 5
    ACK = 6
    NACK = 21
End Enum
