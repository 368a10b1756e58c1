''' <summary>
''' The screen that 017's menu "Slagbomen openen/sluiten" opens: the barrier sliders of
''' DalnorioBarrierAlways (open, normal, closed per zone and direction).
''' </summary>
Public Class DalnorioBarrier
    Inherits DalnorioBarrierAlways
End Class
