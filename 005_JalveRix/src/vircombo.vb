''' <summary>
''' A user control that wraps the combo box vComboBox, passing its selected index, selected item and
''' item list straight through and re-raising its SelectedIndexChanged, DropDown and DropDownClosed
''' events. When clGlobal.VIRTUAL is true at load, the button vcomboSelect is shown, and clicking it
''' picks the item through clCommon.SelectFromList instead of the native drop-down.
''' </summary>
Public Class vircombo
    Private Sub vircombo_Load(sender As Object, e As EventArgs) Handles Me.Load
        If clGlobal.VIRTUAL Then
            vcomboSelect.Visible = True
            vcomboSelect.Height = vComboBox.Height - 3
        End If
        ' The control is sized to the inner combo's height so no empty band shows below it.
        Me.Height = vComboBox.Height
    End Sub
    Public Event SelectedIndexChanged(sender As Object, e As System.EventArgs)
    Public Event DropDown(sender As Object, e As System.EventArgs)
    Public Event DropDownClosed(sender As Object, e As System.EventArgs)
    Public Property SelectedIndex As Integer
        Get
            Return Me.vComboBox.SelectedIndex
        End Get
        Set
            Me.vComboBox.SelectedIndex = Value
        End Set
    End Property
    ''' <summary>
    ''' This is the inner combo's own collection, so adding or removing through it changes the
    ''' visible list.
    ''' </summary>
    Public ReadOnly Property Items() As System.Windows.Forms.ComboBox.ObjectCollection
        Get
            Return Me.vComboBox.Items
        End Get
    End Property

    Public Function AddItem(lObject As Object) As Integer
        Return Me.vComboBox.Items.Add(lObject)
    End Function
    Public Property selectedItem As Object
        Get
            Return Me.vComboBox.SelectedItem
        End Get
        Set(value As Object)
            Me.vComboBox.SelectedItem = value
        End Set
    End Property

    Sub New()
        InitializeComponent()
        ' The handlers are attached only after InitializeComponent, because vComboBox exists only
        ' from then on.
        AddHandler vComboBox.SelectedIndexChanged, AddressOf userControl_SelectedIndexChanged
        AddHandler vComboBox.DropDown, AddressOf userControl_DropDown
        AddHandler vComboBox.DropDownClosed, AddressOf userControl_DropDownClosed
    End Sub

    Private Sub userControl_SelectedIndexChanged(sender As Object, e As EventArgs)
        Me.SelectedIndex = Me.vComboBox.SelectedIndex
        Me.selectedItem = Me.vComboBox.SelectedItem
        ' The sender passed on is the inner combo box, not this control.
        RaiseEvent SelectedIndexChanged(sender, e)
    End Sub
    Private Sub userControl_DropDown(sender As Object, e As EventArgs)
        RaiseEvent DropDown(sender, e)
    End Sub
    Private Sub userControl_DropDownClosed(sender As Object, e As EventArgs)
        RaiseEvent DropDownClosed(sender, e)
    End Sub

    Private Sub vcomboSelect_Click(sender As Object, e As EventArgs) Handles vcomboSelect.Click
        Dim lCommon As clCommon
        RaiseEvent DropDown(sender, e)
        lCommon = New clCommon
        ' DropDown and DropDownClosed wrap the call, so subscribers see the same sequence of
        ' events as with the native drop-down.
        Me.vComboBox.SelectedItem = lCommon.SelectFromList(vComboBox)
        RaiseEvent DropDownClosed(sender, e)
    End Sub

    Public Sub Clear()
        vComboBox.Items.Clear()
    End Sub
    Public Function Count() As Integer
        Return vComboBox.Items.Count
    End Function

    Private Sub vComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles vComboBox.SelectedIndexChanged

    End Sub
End Class
