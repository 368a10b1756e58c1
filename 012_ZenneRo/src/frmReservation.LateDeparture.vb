' Extends the reservation form with the late-departure check, a small product line class, an empty
' paint handler and a callback delegate. When the late-departure box is ticked by the user, the
' handler looks for reservations that start on the chosen end date and use any of the listed
' objects. If it finds one, it unticks the box again. No objects means there is nothing to check,
' so the user is asked whether to untick instead.
Imports ADODB
Imports TXTextControl
Imports JalveRix
Imports JalveRix.clLibrary

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

#Region "Declarations - Controls"

#End Region

#Region "Declarations - Variables"

#End Region

#Region "Form events"

    Private Sub chkLateDeparture_CheckedChanged(sender As Object, e As EventArgs) Handles chkLateDeparture.CheckedChanged

        ' blnLoadingReservation suppresses the check while the form is being filled from a stored
        ' reservation.
        If Not blnLoadingReservation Then

            If chkLateDeparture.Checked Then

                If lstObjects.Items.Count = 0 Then

                    ' The No button is the default, so the box stays ticked unless the user
                    ' explicitly agrees.
                    If MessageBox.Show("Er zijn geen objecten gekend." & vbLf & "Laat vertrek kan niet gecontroleerd worden." & vbLf & "Uitschakelen?", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                        ' Unticking raises CheckedChanged again, but the Checked test then fails
                        ' and nothing else happens.
                        chkLateDeparture.Checked = False

                    End If

                Else

                    Dim blnAllowed As Boolean
                    Dim cn As Connection
                    Dim strSQL As String
                    Dim rs As Recordset

                    blnAllowed = True

                    cn = mysql.open("", "", "", "", True)

                    ' One query is run per object, and the loop stops at the first object that
                    ' already has an arrival on that day.
                    For Each Row As clsLibrary.clReservationObjects In lstObjects.Items

                        ' This counts non-deleted reservations with a type other than 8 whose
                        ' begin date equals dtTill, formatted yyyy-MM-dd, and that include this
                        ' object.
                        strSQL = "select count(fldreservationid) as qty from tblreservation where flddeleted = 0 and fldtype <> " & 8 & _
                        " and fldbegindate = '" & Format(dtTill.Value, "yyyy-MM-dd") & "' " & _
                        " and fldreservationid in (select fldreservationid from tblreservationobjects where fldobjectid = " & Row.GetID() & ");"

                        rs = New Recordset

                        rs.Open(strSQL, cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

                        If Not rs.EOF Then

                            If rs.Fields("qty").Value > 0 Then

                                blnAllowed = False

                                Exit For

                            End If

                        End If

                        rs.Close()

                    Next

                    ' The connection is closed after the loop, including when it was left early by
                    ' Exit For.
                    mysql.Close(cn)

                    If Not blnAllowed Then

                        MessageBox.Show("Er zijn aankomende reserveringen gedetecteerd op de einddatum voor de gekozen objecten." & vbLf & "Laat vertrek is dus niet mogelijk!", "WAARSCHUWING", MessageBoxButtons.OK)

                        chkLateDeparture.Checked = False

                    End If

                End If

            End If

        End If

    End Sub

#End Region

#Region "product class"

    ''' <summary>
    ''' Holds one product line of a reservation. After construction, Changeprice is the only way to
    ''' alter a value.
    ''' </summary>
    Private Class cProduct

#Region "declarations - variables"

        Private Productid As Long
        Private Type As clGlobal.calcType
        Private nights As Integer
        Private QTY As Double
        Private Price As Double
        Private ExtraText As String
        Private Defaultid As Integer

#End Region

#Region "new"

        Public Sub New(lProductid As Long, lType As clGlobal.calcType, lNights As Integer, lQTY As Double, lPrice As Double, lExtraText As String, Optional lDefault As Integer = 0)

            Productid = lProductid
            Type = lType
            nights = lNights
            QTY = lQTY
            Price = lPrice
            ExtraText = lExtraText
            ' lDefault is optional and becomes 0 when omitted.
            Defaultid = lDefault

        End Sub

#End Region

#Region "getters"

        Public Function getProductid() As Long

            Return Productid

        End Function

        Public Function GetAddType() As clGlobal.calcType

            Return Type

        End Function

        Public Function getNights() As Integer

            Return nights

        End Function

        Public Function getQTY() As Double

            Return QTY

        End Function

        Public Function getPrice() As Double

            Return Price

        End Function

        Public Function GetExtraText() As String

            Return ExtraText

        End Function

        Public Sub Changeprice(NewPrice As Double)

            Price = NewPrice

        End Sub

        Public Function GetSubTotal() As Double

            ' For example, QTY 2, Price 15 and nights 3 give 90, and zero nights gives 0 whatever
            ' the price.
            Return QTY * Price * nights

        End Function

        Public Function GetDefault() As Integer

            Return Defaultid

        End Function

#End Region

    End Class

#End Region

#Region "subs"

    Private Sub Panel3_Paint(sender As Object, e As PaintEventArgs) Handles Panel3.Paint

    End Sub

#End Region

    ''' <summary>
    ''' The signature matches bckCheck.DataUpdate's (String, Byte) parameters.
    ''' </summary>
    Public Delegate Sub setDataCallBack(strData As String, lType As Byte)

End Class
