' Stands in for Chilkat.Global: the bundle licence check; this stand-in holds no licence.
Public Class [Global]
    Public Property LastErrorText As String = ""

    Public Function UnlockBundle(code As String) As Boolean
        LastErrorText = "The bundle is not unlocked: no valid unlock code."
        Return False
    End Function
End Class
