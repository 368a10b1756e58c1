' Handles the buttons that manage keys and cards: printing cards, linking a typed card or key
' number to a person, setting or adding turn and time points, and reassigning a key's person. The
' points handlers share the form's text boxes as state. txtAmount, txtPoints2 and txtPoints3
' supply the current values that CATCONNECTION.updatecredits needs for the fields a button does
' not change. Readpoints fills txtPoints2 and txtPoints3 from the connection. Most actions sit
' between EnableButtons(False) and EnableButtons(True), and exceptions are passed to
' mysql.Errorhandler.
Imports System.Threading
Imports ADODB
Imports C1.C1Preview
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clJsonControl
Imports JalveRix.clsLibrary

Partial Public Class frmCATkeys
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Prints the cards for the key selected in lstKeys, passing its description and ID to
    ''' PrintCards. Nothing is printed without a selection. The Finally block re-enables the buttons
    ''' even when printing throws.
    ''' </summary>
    Private Sub btSendKardToPrinter_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btSendCardToPrinter.Click
        Try
            EnableButtons(False)
            If lstKeys.SelectedIndex > -1 Then
                Dim l As clsLibrary.lstItem = lstKeys.SelectedItem
                PrintCards(l.GetDescription, l.GetID)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            EnableButtons(True)
        End Try

    End Sub

    Private Sub btConnectkey_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btConnectkey.Click
        Try
            EnableButtons(False)
            ' The entered text goes to Addkey unchanged, together with ID 0 when no person is
            ' selected in cbPerson.
            Dim k As String = InputBox("kaart/sleutel", "Geef kaart of sleutelnummer")
            Dim ID As Integer = 0
            If cbPerson.SelectedIndex > -1 Then
                Dim i As lstItem = cbPerson.SelectedItem
                ID = i.GetID
            End If
            Addkey(k, ID)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            EnableButtons(True)
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Replaces the time points of the selected key with the entered number. The amount and the
    ''' turn points are read back from txtAmount and txtPoints2, so those values are sent unchanged.
    ''' A text box that is not numeric contributes 0.
    ''' </summary>
    Private Sub btPoints3_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btPoints3.Click
        If lstKeys.SelectedIndex > -1 Then
            Dim q As String
            Dim p As lstItem
            Dim m As Double
            Dim l As Long
            Dim g As Long
            Dim x As Double
            Try
                EnableButtons(False)
                q = InputBox("Bedrag : ", "Geef tijdspunten", 0)
                If q.Length > 0 Then
                    If IsNumeric(q) Then
                        ' CLng rounds to a whole number, so an input of 2.6 is stored as 3.
                        x = CLng(q)
                        m = 0
                        l = 0
                        g = 0
                        If IsNumeric(txtAmount.Text) Then
                            m = CDbl(txtAmount.Text)
                        End If
                        If IsNumeric(txtPoints2.Text) Then
                            l = CLng(txtPoints2.Text)
                        End If


                        p = lstKeys.SelectedItem
                        ' txtPoints3 is only updated when updatecredits returns True, so the box
                        ' keeps its old value after a failed update.
                        If CATCONNECTION.updatecredits(p.GetDescription(), m, l, x, False) Then
                            txtPoints3.Text = x
                        End If

                    End If
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            Finally
                EnableButtons(True)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Both counters start at 0 and are passed to CATCONNECTION.readpoints. Whatever values they
    ''' hold afterwards are written to txtPoints2 and txtPoints3.
    ''' </summary>
    Private Sub Readpoints()
        Dim t2 As Long
        Dim t3 As Long
        Try
            t2 = 0
            t3 = 0
            CATCONNECTION.readpoints(t2, t3)
            txtPoints2.Text = t2
            txtPoints3.Text = t3
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    ''' <summary>
    ''' Adds the entered number to the existing time points instead of replacing them. With
    ''' txtPoints3 at 40 and an input of 15, updatecredits receives 55 and the box then shows 55. If
    ''' txtPoints3 is not numeric, z stays 0 and the total is just the input.
    ''' </summary>
    Private Sub btAddTimePoints_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btAddTimePoints.Click
        If lstKeys.SelectedIndex > -1 Then
            Dim q As String
            Dim p As lstItem
            Dim m As Double
            Dim l As Long
            Dim z As Long
            Dim x As Double
            Try
                EnableButtons(False)
                q = InputBox("Bedrag : ", "Geef bij te voegen tijdspunten", 0)
                If q.Length > 0 Then
                    If IsNumeric(q) Then
                        x = CLng(q)
                        m = 0
                        l = 0
                        z = 0

                        If IsNumeric(txtAmount.Text) Then
                            m = CDbl(txtAmount.Text)
                        End If
                        If IsNumeric(txtPoints2.Text) Then
                            l = CLng(txtPoints2.Text)
                        End If
                        If IsNumeric(txtPoints3.Text) Then
                            z = CLng(txtPoints3.Text)
                        End If


                        p = lstKeys.SelectedItem
                        If CATCONNECTION.updatecredits(p.GetDescription(), m, l, z + x, False) Then
                            txtPoints3.Text = x + z
                        End If

                    End If
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            Finally
                EnableButtons(True)
            End Try
        End If
    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button5.Click
        ' Sends the fixed values 10, 20 and 30 for the card returned by getcardid, and ignores the
        ' result.
        CATCONNECTION.updatecredits(CATCONNECTION.getcardid(), 10, 20, 30, False)
    End Sub

    ''' <summary>
    ''' Replaces the turn points with the entered number, which is passed as the third argument. The
    ''' time points come from txtPoints3 so they are sent unchanged. On success only txtPoints2 is
    ''' updated.
    ''' </summary>
    Private Sub btPoints2_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btPoints2.Click
        If lstKeys.SelectedIndex > -1 Then
            Dim q As String
            Dim p As lstItem
            Dim m As Double
            Dim l As Long
            Dim g As Long
            Dim x As Double
            Try
                EnableButtons(False)
                q = InputBox("Bedrag : ", "Geef beurtpunten", 0)
                If q.Length > 0 Then
                    If IsNumeric(q) Then
                        x = CLng(q)
                        m = 0
                        l = 0
                        g = 0
                        If IsNumeric(txtAmount.Text) Then
                            m = CDbl(txtAmount.Text)
                        End If
                        If IsNumeric(txtPoints3.Text) Then
                            g = CLng(txtPoints3.Text)
                        End If


                        p = lstKeys.SelectedItem
                        If CATCONNECTION.updatecredits(p.GetDescription(), m, x, g, False) Then
                            txtPoints2.Text = x
                        End If

                    End If
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            Finally
                EnableButtons(True)
            End Try
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button6.Click
        Dim key As String = InputBox("geef kaart id", "wijzigen kaart", "")
        ' Empty or non-numeric input ends the handler before anything is changed or printed.
        If Not IsNumeric(key) Then
            Exit Sub
        End If
        updatekey(key)
        ' Lets pending window messages run and then waits 100 ms before the card is printed with
        ' the text from ST3(135) and the entered key.
        Application.DoEvents()
        Thread.Sleep(100)
        PrintCard(ST3(135), key)
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub cbPerson_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles cbPerson.SelectedIndexChanged
        ' This runs only while personloading is False and a key in lstKeys is
        ' selected. The key then gets the chosen person's ID and all keys are saved.
        If lstKeys.SelectedIndex > -1 And personloading = False Then
            Dim p As lstItem
            p = lstKeys.SelectedItem
            Dim p2 As lstItem
            p2 = cbPerson.SelectedItem
            ' The item object in lstKeys is changed in place, so SaveKeys sees the new person ID
            ' when it runs on the next line.
            p.ChangeID(p2.GetID)
            SaveKeys()

        End If
    End Sub


End Class
