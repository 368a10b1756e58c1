''' <summary>
''' A form that reads and sets a three-position state for each barrier (zones 1 and 2, directions IN
''' and OUT) through four value controls, Z1IN, Z1OUT, Z2IN and Z2OUT. On load, GetStatus asks
''' cDalnorio for each barrier's state and moves the matching control. Each control's ValueChanged
''' handler then sends the chosen position back through StatusOpen and StatusClose. The shared
''' setstatus flag is True while GetStatus writes the controls, which keeps those writes from being
''' sent back as user changes.
''' </summary>
Public Class DalnorioBarrierAlways
    ''' <summary>
    ''' Starts True, so the handlers send nothing until GetStatus has finished once.
    ''' </summary>
    Dim setstatus As Boolean = True
    Sub GetStatus()
        Dim cDalnorio As cDalnorio = New cDalnorio()
        setstatus = True
        ' Read mapping: if GetStatus(True, …) is true the position is 0; otherwise if
        ' GetStatus(False, …) is true it is 2; otherwise it is 1. The True query is checked first,
        ' so if both report true, the position is 0.
        If cDalnorio.GetStatus(True, 1, "IN") Then
            Z1IN.Value = 0
        ElseIf cDalnorio.GetStatus(False, 1, "IN") Then
            Z1IN.Value = 2
        Else
            Z1IN.Value = 1
        End If
        If cDalnorio.GetStatus(True, 1, "OUT") Then
            Z1OUT.Value = 0
        ElseIf cDalnorio.GetStatus(False, 1, "OUT") Then
            Z1OUT.Value = 2
        Else
            Z1OUT.Value = 1
        End If
        If cDalnorio.GetStatus(True, 2, "IN") Then
            Z2IN.Value = 0
        ElseIf cDalnorio.GetStatus(False, 2, "IN") Then
            Z2IN.Value = 2
        Else
            Z2IN.Value = 1
        End If
        If cDalnorio.GetStatus(True, 2, "OUT") Then
            Z2OUT.Value = 0
        ElseIf cDalnorio.GetStatus(False, 2, "OUT") Then
            Z2OUT.Value = 2
        Else
            Z2OUT.Value = 1
        End If
        ' Cleared only after all four controls are set, so later changes count as user edits.
        setstatus = False
    End Sub

    Private Sub DalnorioBarrierAlways_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call GetStatus()
    End Sub

    Private Sub Z1IN_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Z1IN.ValueChanged
        Dim cDalnorio As cDalnorio = New cDalnorio()
        If setstatus = False Then
            ' Write mapping: position 0 calls StatusOpen with False, and 2 calls StatusClose with
            ' False. Any other value, such as 1, calls both with True.
            Select Case Z1IN.Value
                Case 0
                    cDalnorio.StatusOpen(1, False, "IN")
                Case 2
                    cDalnorio.StatusClose(1, False, "IN")
                Case Else
                    cDalnorio.StatusOpen(1, True, "IN")
                    cDalnorio.StatusClose(1, True, "IN")
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Same logic as Z1IN, for zone 1 OUT.
    ''' </summary>
    Private Sub Z1OUT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Z1OUT.ValueChanged
        Dim cDalnorio As cDalnorio = New cDalnorio()
        If setstatus = False Then
            Select Case Z1OUT.Value
                Case 0
                    cDalnorio.StatusOpen(1, False, "OUT")
                Case 2
                    cDalnorio.StatusClose(1, False, "OUT")
                Case Else
                    cDalnorio.StatusOpen(1, True, "OUT")
                    cDalnorio.StatusClose(1, True, "OUT")
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Same logic as Z1IN, for zone 2 IN.
    ''' </summary>
    Private Sub Z2IN_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Z2IN.ValueChanged
        Dim cDalnorio As cDalnorio = New cDalnorio()
        If setstatus = False Then
            Select Case Z2IN.Value
                Case 0
                    cDalnorio.StatusOpen(2, False, "IN")
                Case 2
                    cDalnorio.StatusClose(2, False, "IN")
                Case Else
                    cDalnorio.StatusOpen(2, True, "IN")
                    cDalnorio.StatusClose(2, True, "IN")
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Same logic as Z1IN, for zone 2 OUT.
    ''' </summary>
    Private Sub Z2OUT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Z2OUT.ValueChanged
        Dim cDalnorio As cDalnorio = New cDalnorio()
        If setstatus = False Then
            Select Case Z2OUT.Value
                Case 0
                    cDalnorio.StatusOpen(2, False, "OUT")
                Case 2
                    cDalnorio.StatusClose(2, False, "OUT")
                Case Else
                    cDalnorio.StatusOpen(2, True, "OUT")
                    cDalnorio.StatusClose(2, True, "OUT")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Closes the form without writing anything to cDalnorio.
    ''' </summary>
    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
