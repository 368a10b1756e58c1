' Scales a form's controls in step with how far the form has been resized from a recorded baseline
' size. FindAllControls must run first, on the form: it stores the baseline size and walks every
' nested control, saving each one's position, size and font size in ctrlDict under a key from
' ControlKey. ResizeAllControls, called on the form, turns the form's current size into percent
' changes held in the index fields, then walks the same tree and rebuilds each recorded control
' from its saved values. Both walks skip ToolStrips and everything inside them.
Imports System.Windows.Forms
Imports System.Diagnostics

Public Class Resizer

    ''' <summary>
    ''' Baseline form size; when both are zero, ResizeAllControls does nothing.
    ''' </summary>
    Private FormWidth As Integer, FormHeight As Integer
    Private currentFontIndex As Integer
    ''' <summary>
    ''' Percent changes from the baseline, e.g. 25 means 25% wider; set only when ResizeAllControls
    ''' is given a form, and reused while it recurses into nested controls.
    ''' </summary>
    Private CurrentWidthIndex As Integer, CurrentHeightIndex As Integer

    ''' <summary>
    ''' Snapshot of a control as FindAllControls found it; every resize starts from these values, so
    ''' repeated resizes do not pile up rounding.
    ''' </summary>
    Private Structure ControlInfo
        Public name As String
        Public originalFontSize As Single
        Public cLeft, cTop, cWidth, cHeight As Long
    End Structure
    ''' <summary>
    ''' Key is parent name plus control name, or plus a per-control number for unnamed controls.
    ''' A duplicate key makes Add throw; the message is only
    ''' printed and the first entry stays.
    ''' </summary>
    Private ctrlDict As New Dictionary(Of String, ControlInfo)
    ''' <summary>
    ''' Remembers the key given to each unnamed control instance, so later lookups for that control
    ''' return the same key.
    ''' </summary>
    Private unnamedKeys As New Dictionary(Of Control, String)

    ''' <summary>
    ''' Parent Panel1 and control Button1 give Panel1Button1; the first unnamed control seen gets
    ''' Panel1#0, the next a higher number. Parent must not be Nothing.
    ''' </summary>
    Private Function ControlKey(ByVal ctrl As Control) As String
        If ctrl.Name <> "" Then Return ctrl.Parent.Name & ctrl.Name
        Dim key As String = Nothing
        If Not unnamedKeys.TryGetValue(ctrl, key) Then
            key = ctrl.Parent.Name & "#" & unnamedKeys.Count.ToString()
            unnamedKeys.Add(ctrl, key)
        End If
        Return key
    End Function

    '##############################################################################
    Public Sub FindAllControls(ByVal thisCtrl As Control, Optional ByVal DefaultWidth As Integer = 0, Optional ByVal DefaultHeight As Integer = 0)

        Dim bResize As Boolean = False
        If TypeOf thisCtrl Is Form Then
            FormWidth = thisCtrl.Width     ' Save form's width.
            FormHeight = thisCtrl.Height    ' Save form's height.
            'zet form grotes
            If DefaultWidth <> 0 And FormWidth <> DefaultWidth Then
                FormWidth = DefaultWidth
                bResize = True
            End If
            If DefaultHeight <> 0 And FormHeight <> DefaultHeight Then
                FormHeight = DefaultHeight
                bResize = True
            End If
        End If


        Dim cWidth, cHeight As Object
        Dim cInfo As ControlInfo
        For Each childCtrl As Control In thisCtrl.Controls

            Try
                If Not (TypeOf childCtrl Is ToolStrip) Then
                    If IsNothing(childCtrl.Parent) = False Then
                        cHeight = childCtrl.Parent.Height ' Save parent's height.
                        cWidth = childCtrl.Parent.Width    ' Save parent's width.

                        cInfo = New ControlInfo

                        cInfo.name = ControlKey(childCtrl)


                        cInfo.originalFontSize = childCtrl.Font.Size
                        cInfo.cLeft = childCtrl.Left
                        cInfo.cTop = childCtrl.Top
                        cInfo.cHeight = childCtrl.Height
                        cInfo.cWidth = childCtrl.Width

                        ctrlDict.Add(cInfo.name, cInfo)
                    End If
                End If
            Catch ex As Exception
                Debug.Print(ex.Message)
            End Try


            ' Recursion sits outside the Try, so children are still recorded when their parent
            ' failed; nested calls pass no defaults.
            If childCtrl.Controls.Count > 0 And Not (TypeOf childCtrl Is ToolStrip) Then
                FindAllControls(childCtrl)
            End If
        Next childCtrl

        If bResize Then
            ResizeAllControls(thisCtrl)
        End If

    End Sub
    '##############################################################################
    Public Sub ResizeAllControls(ByVal thisCtrl As Control)

        ' Avoids dividing by a baseline that FindAllControls never set.
        If FormWidth = 0 And FormHeight = 0 Then
            Return
        End If

        Dim cWidth As Object, cHeight As Integer
        Dim newXFormRatio As Single
        Dim newYFormRatio As Single

        If TypeOf thisCtrl Is Form Then
            thisCtrl.SuspendLayout()
            ' If this control is a form, get 
            ' it's width and height.)
            cWidth = thisCtrl.Width
            cHeight = thisCtrl.Height
            ' Get the form's current percentage of the 
            ' starting X and Y values.
            ' In othewr words, if the form was resized
            ' by 30%, these values would be 130%
            newXFormRatio = (cWidth * 100) / FormWidth
            newYFormRatio = (cHeight * 100) / FormHeight
            ' This line figures out the average percentage 
            ' change of the form.  It uses the Int() function
            ' to drop all decimals.
            currentFontIndex = Int(((newXFormRatio + newYFormRatio) / 2) - 100)
            CurrentWidthIndex = Int(newXFormRatio - 100)
            CurrentHeightIndex = Int(newYFormRatio - 100)
        End If

        Dim cInfo As ControlInfo
        For Each childCtrl As Control In thisCtrl.Controls
            Try
                If Not (TypeOf childCtrl Is ToolStrip) Then

                    If IsNothing(childCtrl.Parent) = False Then

                        cInfo = New ControlInfo
                        Dim bSuccess As Boolean = False
                        Try
                            ' Controls with no entry, such as ones added after FindAllControls,
                            ' keep their current geometry.
                            bSuccess = ctrlDict.TryGetValue(ControlKey(childCtrl), cInfo)
                            If bSuccess Then
                                ' Left 40 with width index 25 gives Int(40 + 10) = 50; positions
                                ' scale too, so gaps grow with the form.
                                childCtrl.Top = Int(cInfo.cTop + (cInfo.cTop * CurrentHeightIndex / 100))
                                childCtrl.Left = Int(cInfo.cLeft + (cInfo.cLeft * CurrentWidthIndex / 100))

                                If Not (TypeOf childCtrl Is DateTimePicker) Then
                                    childCtrl.Height = Int(cInfo.cHeight + (cInfo.cHeight * CurrentHeightIndex / 100))
                                    childCtrl.Width = Int(cInfo.cWidth + (cInfo.cWidth * CurrentWidthIndex / 100))

                                    ' Change the font size
                                    With childCtrl.Font
                                        ' Size 10 with index 12 gives 11.2. A size of zero or less
                                        ' makes the Font constructor throw; the empty Catch keeps
                                        ' the old font.
                                        Dim newSize As Single = cInfo.originalFontSize + (cInfo.originalFontSize * currentFontIndex / 100.0F)
                                        childCtrl.Font = New Font(.FontFamily, newSize, .Style)
                                    End With
                                End If

                            End If
                        Catch

                        End Try
                    End If
                End If
            Catch ex As Exception
            End Try


            If childCtrl.Controls.Count > 0 And Not (TypeOf childCtrl Is ToolStrip) Then
                ResizeAllControls(childCtrl)
            End If

        Next childCtrl
        thisCtrl.ResumeLayout()
    End Sub
End Class
