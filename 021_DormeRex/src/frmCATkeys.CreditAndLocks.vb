' Manages a customer card through CATCONNECTION: it reads the card's balance and number, sets,
' raises or lowers its credit, writes points, prints it, and moves lock entries between lstLocks
' and lstselectedlocks. The credit handlers share one path. Each takes the entry selected in
' lstKeys and parses an amount from an InputBox. It takes the current balance and points from
' txtAmount, txtPoints2 and txtPoints3, then writes the new credit to the card with updatecredits.
' Only when that write returns True does it open a MySQL connection, register the payment through
' cm.RegisterPayment and update txtAmount. Button handlers call EnableButtons(False) first and
' EnableButtons(True) in Finally, and exceptions go to mysql.Errorhandler instead of propagating.
Imports JalveRix

Partial Public Class frmCATkeys
    Inherits System.Windows.Forms.Form

#Region "Variable declaration"
#End Region

#Region "Private Functions"
#Region "Card Stuff"
#Region "Add credit"
    ''' <summary>
    ''' Write to card (btAmount)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAmount.Click
        ' With no key selected the handler returns at once, without disabling the buttons or
        ' asking for an amount.
        If lstKeys.SelectedIndex > -1 Then
            Try
                EnableButtons(False)
                ' InputBox returns an empty string on Cancel, which the length check below treats
                ' as "do nothing"; the default text offered is 0.
                Dim line As String = InputBox("Bedrag : ", "Geef bedrag voor kaart", 0)
                If line.Length > 0 Then
                    ' Non-numeric input is dropped silently, with no message to the user.
                    If IsNumeric(line) Then
                        ' The String-to-Double assignment is an implicit conversion, which
                        ' IsNumeric has just checked will succeed.
                        Dim newAmount As Double = line
                        Dim CurrentAmount As Double = 0
                        ' The two point counters stay 0 unless their text boxes hold numbers; they
                        ' are passed to updatecredits as they stand, so the card's points are
                        ' rewritten with the values the form shows.
                        Dim Points2 As Long = 0
                        Dim Points3 As Long = 0
                        ' The balance before the write is whatever txtAmount shows (the last card
                        ' read); text that is not numeric counts as 0.
                        If IsNumeric(txtAmount.Text) Then
                            CurrentAmount = txtAmount.Text
                        End If
                        If IsNumeric(txtPoints2.Text) Then
                            Points2 = txtPoints2.Text
                        End If
                        If IsNumeric(txtPoints3.Text) Then
                            Points3 = txtPoints3.Text
                        End If

                        ' GetDescription is used as the card number here, and
                        ' btUpdateAndWrite_Click compares the same value with the id read from the
                        ' card.
                        Dim tmpKeys As clsLibrary.lstItem = lstKeys.SelectedItem
                        ' The entered amount replaces the card balance instead of adding to it,
                        ' so only the difference with the old balance is registered as a payment:
                        ' 12.50 shown and 20 entered registers 7.50.
                        Dim result As Boolean = CATCONNECTION.updatecredits(tmpKeys.GetDescription, newAmount, Points2, Points3, False)

                        If result Then
                            ' The connection is opened only after the card write succeeded; if
                            ' mysql.open throws, the outer Catch logs it and the card keeps its
                            ' new balance.
                            Dim MySQLconnection As ADODB.Connection = mysql.open()
                            ' The card is already written here, so a failure to register the
                            ' payment is reported but the card change stays.
                            Try
                                ' A lower entered amount gives a negative payment: 20 shown and 5
                                ' entered registers -15.
                                cm.RegisterPayment(MySQLconnection, 0, newAmount - CurrentAmount, "opwaarding kaart", 0, 0, 14, Now().Date, -1)
                            Catch ex As Exception
                                mysql.Errorhandler(ex.Message, ex.ToString)
                            End Try
                            mysql.Close(MySQLconnection)
                            ' txtAmount changes only on a successful write, so the next credit
                            ' handler uses the new value as its starting balance.
                            txtAmount.Text = newAmount
                        End If
                    End If
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString)
            Finally
                EnableButtons(True)
            End Try
        End If
    End Sub
#End Region
#Region "Update points"
    ''' <summary>
    ''' Sends an XML update that sets credit CreditType (2 by default) to tmpPoints on the selected
    ''' card. If the reply carries no error value, it sends a print message for the same card to
    ''' printer ST3(135). It returns True only when both messages succeed.
    ''' </summary>
    Private Function UpdatePoints(ByVal tmpPoints As Long, Optional ByVal CreditType As Integer = 2) As Boolean
        'Deze functie schrijft de punten naar de kaart en print de kaart
        Dim RowData As String = ""

        ' False is the result for no selection, either error reply, or an exception.
        UpdatePoints = False

        Try
            If lstKeys.SelectedIndex > -1 Then
                Dim tmpKeys As clsLibrary.lstItem = lstKeys.SelectedItem
                RowData = "<MESSAGE><update>"
                RowData = RowData & "<condition>"
                RowData = RowData & "<id>" & tmpKeys.GetDescription & "</id>"
                RowData = RowData & "</condition>"
                RowData = RowData & "<card><credits><credit><id>" & CreditType & "</id><amount>" & tmpPoints & "</amount></credit></credits></card></update></MESSAGE>"
                Dim Answer As String = CATCONNECTION.write(RowData)
                ' An empty "error" value in the reply counts as success; any text in it is treated
                ' as a failure.
                Dim Error_check As String = CATCONNECTION.getxmlvalue(Answer, "error")

                If Error_check.Length = 0 Then
                    'PRINT CARD
                    RowData = "<MESSAGE><print><condition><id>" & tmpKeys.GetDescription & "</id></condition><variable><printername>" & ST3(135) & "</printername></variable><card></card></print></MESSAGE>"
                    Answer = CATCONNECTION.write(RowData)
                    Error_check = CATCONNECTION.getxmlvalue(Answer, "error")
                    ' The points were already written when this check runs, so a print failure
                    ' returns False even though the card changed.
                    If Error_check.Length = 0 Then
                        MsgBox("punten toegevoegd")
                        UpdatePoints = True
                    Else
                        'ERROR
                        mysql.Errorhandler("cat communication error (write card)", Error_check)
                        ' RowData now holds the print message, so this log records the print
                        ' request and its answer rather than the update.
                        mysql.Errorhandler("CAT communication error", "QUESTION : " & RowData & vbCrLf & "ANSWER : " & Answer, False, "UpdateAmount")
                    End If

                Else
                    'ERROR
                    mysql.Errorhandler("cat communication error (write card)", Error_check)
                    ' Here RowData still holds the update message, so the log shows the update
                    ' that failed.
                    mysql.Errorhandler("CAT communication error", "QUESTION : " & RowData & vbCrLf & "ANSWER : " & Answer, False, "UpdateAmount")
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function
#End Region
#Region "Print card"
    ''' <summary>
    ''' Reads the card's amount and number, prints the selected key through PrintCards, then calls
    ''' UpdateAmount if the card held a nonzero amount and rereads it into txtAmount.
    ''' </summary>
    Private Sub PrintCard(ByVal lPrinter As String, Optional ByVal lid As Long = 0)
        Dim tmpAmount As Double
        Dim tmpCardID As Long

        Try
            If lstKeys.SelectedIndex > -1 Then
                Dim lstData As String = ""
                Dim tmpKeys As clsLibrary.lstItem = lstKeys.SelectedItem

                tmpCardID = 0
                ' As in Button4_Click, the argument receives the card number while the return
                ' value is the amount on the card.
                tmpAmount = CATCONNECTION.getcardamount(tmpCardID)

                'Print Card
                PrintCards(tmpKeys.GetDescription, tmpKeys.GetID)

                ' With a zero amount nothing is written back and txtAmount is left unchanged.
                If tmpAmount <> 0 Then
                    'reset temp amount
                    CATCONNECTION.UpdateAmount(tmpAmount, "", False, 0)
                    ' DoEvents lets the form process pending messages before the amount is read
                    ' again.
                    Application.DoEvents()
                    txtAmount.Text = CATCONNECTION.getCardAmount(tmpCardID)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
#End Region
#Region "Update key"

    ''' <summary>
    ''' Button 3) Update &amp; Write (Listen on Click &amp; Enter)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btUpdateAndWrite_Click(sender As System.Object, e As System.EventArgs) Handles btUpdateAndWrite.Click
        ' The order is save to the database through UpdateKey, then print and settle the card
        ' through PrintCard, then clear MemAmount.
        Try
            EnableButtons(False)

            'Checken of saved kaart het zelfde is als de kaart die in de lijst van keys wordt geselecteerd, voor de veiligheid
            Dim cardId As Long = CATCONNECTION.getcardid

            Dim tmpKeys As clsLibrary.lstItem = lstKeys.SelectedItem
            ' The Long card id is compared with the String description by implicit conversion. A
            ' non-numeric description, or no selection (tmpKeys is Nothing), throws, and the Catch
            ' below logs it.
            If cardId = tmpKeys.GetDescription Then
                ' Answering No leaves the card, the database and MemAmount unchanged.
                If MessageBox.Show("Plaats kaart", "C A T", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                               MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                    'Update the amout on the card
                    Dim DepositID As Long = 0
                    ' Each Sleep blocks the UI thread for 100 ms between the card and database
                    ' steps.
                    Threading.Thread.Sleep(100)
                    UpdateKey(0)     'SAVE on the MySQL db
                    Application.DoEvents()
                    Threading.Thread.Sleep(100)
                    PrintCard(ST3(135))

                    ' MemAmount is cleared only after the Yes path has run UpdateKey and
                    ' PrintCard.
                    MemAmount = 0

                End If
            Else
                'Wrong card is placed
                MsgBox("Plaats de correcte kaart (" & tmpKeys.GetDescription & ")", MsgBoxStyle.Exclamation, "WAARSCHUWING")
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            EnableButtons(True)
        End Try
    End Sub
#End Region
#Region "Button Colors (Buttons Changed)"
    ''' <summary>
    ''' If the color of Button1 changes, update the color of btUpdateAndWrite to match
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button1_ForeColorChanged(sender As System.Object, e As System.EventArgs) Handles Button1.ForeColorChanged
        ' Keeps btUpdateAndWrite's text colour equal to Button1's whenever Button1's changes.
        btUpdateAndWrite.ForeColor = Button1.ForeColor
    End Sub
#End Region
#End Region
#End Region

#Region "Custom functions"
#Region "Add credit"

    ''' <summary>
    ''' Button 2) Opwaarderen: add the amount to the current amount
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Adds the entered amount to the balance shown instead of replacing it. Otherwise it
        ' follows the same steps and failure handling as btWrite_Click.
        If lstKeys.SelectedIndex > -1 Then
            Try
                EnableButtons(False)
                Dim line As String = InputBox("Bedrag : ", "Geef bedrag om op te waarderen", 0)
                If line.Length > 0 Then
                    If IsNumeric(line) Then
                        Dim newAmount As Double = line
                        Dim CurrentAmount As Double = 0
                        Dim Points2 As Long = 0
                        Dim Points3 As Long = 0
                        If IsNumeric(txtAmount.Text) Then
                            CurrentAmount = txtAmount.Text
                        End If
                        If IsNumeric(txtPoints2.Text) Then
                            Points2 = txtPoints2.Text
                        End If
                        If IsNumeric(txtPoints3.Text) Then
                            Points3 = txtPoints3.Text
                        End If

                        Dim tmpKeys As clsLibrary.lstItem = lstKeys.SelectedItem
                        ' With 12.50 shown and 5 entered, the card is written with 17.50 and 5 is
                        ' registered as the payment.
                        Dim result As Boolean = CATCONNECTION.updatecredits(tmpKeys.GetDescription, CurrentAmount + newAmount, Points2, Points3, False)

                        If result Then
                            Dim MySQLconnection As ADODB.Connection = mysql.open()
                            Try
                                cm.RegisterPayment(MySQLconnection, 0, newAmount, "opwaarding kaart", 0, 0, 14, Now().Date, -1)
                            Catch ex As Exception
                                mysql.Errorhandler(ex.Message, ex.ToString)
                            End Try
                            mysql.Close(MySQLconnection)
                            ' The shown balance becomes old plus entered, matching what was
                            ' written to the card.
                            txtAmount.Text = CurrentAmount + newAmount
                        End If
                    End If
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString)
            Finally
                EnableButtons(True)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Afwaarderen: subtract the amount from the current amount
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Subtracts the entered amount from the balance shown and registers it as a negative
        ' payment.
        If lstKeys.SelectedIndex > -1 Then
            Try
                EnableButtons(False)
                Dim line As String = InputBox("Bedrag : ", "Geef bedrag om af te waarderen", 0)
                If line.Length > 0 Then
                    If IsNumeric(line) Then
                        Dim newAmount As Double = line
                        Dim CurrentAmount As Double = 0
                        Dim Points2 As Long = 0
                        Dim Points3 As Long = 0
                        If IsNumeric(txtAmount.Text) Then
                            CurrentAmount = txtAmount.Text
                        End If
                        If IsNumeric(txtPoints2.Text) Then
                            Points2 = txtPoints2.Text
                        End If
                        If IsNumeric(txtPoints3.Text) Then
                            Points3 = txtPoints3.Text
                        End If

                        Dim tmpKeys As clsLibrary.lstItem = lstKeys.SelectedItem
                        ' With 12.50 shown and 5 entered, the card is written with 7.50.
                        Dim result As Boolean = CATCONNECTION.updatecredits(tmpKeys.GetDescription, CurrentAmount - newAmount, Points2, Points3, False)

                        If result Then
                            Dim MySQLconnection As ADODB.Connection = mysql.open()
                            Try
                                ' The amount is negated so the payment record is a deduction of 5,
                                ' not a payment of 5.
                                cm.RegisterPayment(MySQLconnection, 0, newAmount * -1, "afwaarding kaart", 0, 0, 14, Now().Date, -1)
                            Catch ex As Exception
                                mysql.Errorhandler(ex.Message, ex.ToString)
                            End Try
                            mysql.Close(MySQLconnection)
                            txtAmount.Text = CurrentAmount - newAmount
                        End If
                    End If
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString)
            Finally
                EnableButtons(True)
            End Try
        End If
    End Sub
#End Region
#Region "Refresh card info"
    ''' <summary>
    ''' Button 4)
    ''' Read the card and find it in the list or add it (Listen on Click &amp; Enter)
    ''' De kaart van de klant vergelijken met de lijst en selecteren
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            EnableButtons(False)

            'laad kaart gegevens (AMOUNT / POINTS / AANKOPEN)
            Dim tmpAmount As Double
            Dim tmpPoints As Long = 0
            ' getCardAmount returns the balance and fills tmpPoints with the card number, so
            ' tmpPoints here is an id, not a point count.
            tmpAmount = CATCONNECTION.getCardAmount(tmpPoints)

            ' A card number of 0 skips the list search, but Readpoints, txtAmount and GroupBox1
            ' below still run.
            If tmpPoints <> 0 Then
                Dim FoundKey As Boolean = False
                Dim tmpKeys As clsLibrary.lstItem
                Dim LoopCounter As Integer = 0

                ' The search is linear and compares only descriptions that are numeric;
                ' non-numeric ones are skipped but still counted.
                For Each tmpKeys In lstKeys.Items
                    If IsNumeric(tmpKeys.GetDescription) Then
                        If tmpPoints = CLng(tmpKeys.GetDescription) Then
                            FoundKey = True
                            Exit For
                        End If
                    End If

                    ' Exit For skips this increment on a match, so LoopCounter then equals the
                    ' matched item's index; e.g. a match on the third item leaves it at 2.
                    LoopCounter = LoopCounter + 1
                Next

                If FoundKey Then
                    ' Setting SelectedIndex selects the card's entry, so the credit handlers act
                    ' on the card just read.
                    lstKeys.SelectedIndex = LoopCounter

                Else
                    ' Declining leaves no key selected for this card; accepting passes the read
                    ' card number to Addkey.
                    If MessageBox.Show("Kaart niet gevonden." & vbNewLine & "Toevoegen?", "Vraag", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                       MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        'New card on data, add card
                        Addkey(tmpPoints, 0)
                    End If
                End If
            End If
            Readpoints()
            ' txtAmount becomes the starting balance for the credit handlers that follow.
            txtAmount.Text = tmpAmount
            GroupBox1.Enabled = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            EnableButtons(True)
        End Try
    End Sub
#End Region
#Region "Lock card 1"
    'add all lock cards (left to right)
    Private Sub btAddAllLocks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddAllLocks.Click
        Try
            ' The right-hand list is cleared and LoadNotselectedLocks runs before the copy, so the
            ' copy takes whatever lstLocks holds after that call.
            lstselectedlocks.Items.Clear()
            LoadNotselectedLocks()
            Dim tmpLock As clsLibrary.lstItem
            For Each tmpLock In lstLocks.Items
                lstselectedlocks.Items.Add(tmpLock)
            Next

            ' lstLocks is emptied after the copy, so every lock now appears only on the right.
            lstLocks.Items.Clear()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    'remove all lock cards (right to left)
    Private Sub btRemoveAllLocks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRemoveAllLocks.Click
        Try
            'Load Data
            lstselectedlocks.Items.Clear()
            ' Removing all is done by clearing lstselectedlocks and calling LoadNotselectedLocks
            ' again.
            LoadNotselectedLocks()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    'add all selected key(left to right)
    Private Sub btAddSelectedLocks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddSelectedLocks.Click
        Try
            Dim tmpLock As clsLibrary.lstItem
            ' The selected items are added without a duplicate check, and LoadNotselectedLocks
            ' runs after the right-hand list has changed.
            For Each tmpLock In lstLocks.SelectedItems
                lstselectedlocks.Items.Add(tmpLock)
            Next
            LoadNotselectedLocks()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    Private Sub btRemoveSelectedLocks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRemoveSelectedLocks.Click
        Try
            'remove selected key (right to left)
            Dim NotSelectedKeys As List(Of clsLibrary.lstItem) = New List(Of clsLibrary.lstItem)

            'Fill List with unselected items
            For loopitems As Integer = 0 To lstselectedlocks.Items.Count - 1
                If lstselectedlocks.GetSelected(loopitems) = False Then
                    NotSelectedKeys.Add(lstselectedlocks.Items(loopitems))
                End If
            Next

            lstselectedlocks.Items.Clear()

            For Each item As clsLibrary.lstItem In NotSelectedKeys
                lstselectedlocks.Items.Add(item)
            Next

            ' DoEvents lets the rebuilt list redraw before LoadNotselectedLocks runs.
            Application.DoEvents()

            LoadNotselectedLocks()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
#End Region

#End Region


End Class
