' Stand-in for ComponentOne's shared framework enum C1.Framework.AutoSizeElement (set on C1Calendar).
Namespace Global.C1.Framework

    Public Enum AutoSizeElement
        Both
    End Enum

End Namespace
