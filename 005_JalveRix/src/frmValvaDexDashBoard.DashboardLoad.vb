' Prepares the dashboard when the form loads: it sets up the tile list and its five images, hides
' and docks the five detail group boxes, and calls load_units_in_list. It then reads non-deleted
' objects from the database into dic_objects, keyed by each positive fldbeflex01 and fldbeflex02
' value, and fills the two search combo boxes. Hide_Panels clears cFull_Unit_ID and resets the
' detail controls. Selecting a tile passes its text to get_device.
Imports ADODB

Partial Public Class frmValvaDexDashBoard
    Inherits System.Windows.Forms.Form

    Private Sub frmValvaDexDashBoard_Load(sender As System.Object, e As EventArgs) Handles MyBase.Load
        Me.Width = 1024
        lstDash.View = View.Tile
        lstDash.SmallImageList = ImgList
        lstDash.LargeImageList = ImgList
        ImgList.Images.Add("valvadex01", My.Resources.valvadex01)
        ImgList.Images.Add("valvadex02", My.Resources.valvadex02)
        ImgList.Images.Add("valvadex03", My.Resources.valvadex03)
        ImgList.Images.Add("valvadex04", My.Resources.valvadex04)
        ImgList.Images.Add("valvadex05", My.Resources.valvadex05)

        ' Panels are hidden and reset before docking, so no detail box shows until a unit is
        ' chosen.
        Hide_Panels()
        grValvaDex01.Dock = DockStyle.Fill
        grValvaDex02.Dock = DockStyle.Fill
        grValvaDex05.Dock = DockStyle.Fill
        grValvaDex03.Dock = DockStyle.Fill
        grValvaDex04.Dock = DockStyle.Fill
        load_units_in_list()
        bln_loaded = True
        Dim conn As Connection = Nothing
        Dim rs As New Recordset
        Try
            conn = mysql.open("", "", "", "", True)
            rs.Open("select fldobjectname,fldbeflex01,fldbeflex02 from tblobjects where flddeleted = 0;", conn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly, -1)
            While Not rs.EOF


                ' Values of zero or less are skipped, so one object name can get zero, one or two
                ' keys.
                If rs.Fields("fldbeflex01").Value > 0 Then
                    dic_objects.Add(CStr(rs.Fields("fldbeflex01").Value), CStr(rs.Fields("fldobjectname").Value))

                End If
                If rs.Fields("fldbeflex02").Value > 0 Then
                    dic_objects.Add(CStr(rs.Fields("fldbeflex02").Value), CStr(rs.Fields("fldobjectname").Value))

                End If
                rs.MoveNext()
            End While
            If Not rs.EOF Then
                txtObject.Text = CStr(rs.Fields("fldobjectname").Value)
            Else
                txtObject.Text = "?"
            End If
            rs.Close()
            mysql.Close(conn)
        Catch ex As Exception
            ' Closes the recordset and connection only if they are still open, then reports the
            ' error; the combo boxes below are filled either way.
            If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
            If conn IsNot Nothing AndAlso conn.State = ObjectStateEnum.adStateOpen Then mysql.Close(conn)
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0L, False, False)
        End Try
        cbSearchStatus.Items.Add("Uit")
        cbSearchStatus.Items.Add("Aan")
        cbSearchStatus.Items.Add("Aan/Uit")
        ' Index 2 selects "Aan/Uit".
        cbSearchStatus.SelectedIndex = 2
        '*** Modi voor search
        cbSearchModus.Items.Add("Normaal")
        cbSearchModus.Items.Add("Geforceerd aan")
        cbSearchModus.Items.Add("Geforceerd uit")
        cbSearchModus.Items.Add("Onbepaald")
        ' Index 3 selects "Onbepaald".
        cbSearchModus.SelectedIndex = 3


    End Sub

    Private Sub lstDash_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstDash.SelectedIndexChanged
        ' The event also fires when a selection is cleared, and the count check skips that case.
        If lstDash.SelectedItems.Count > 0 Then
            Dim str_unit_key As String = lstDash.SelectedItems.Item(0).Text
            bln_refresh = False
            get_device(str_unit_key)

        End If

    End Sub

    Private Sub Hide_Panels()
        cFull_Unit_ID = ""
        grValvaDex01.Visible = False
        grValvaDex02.Visible = False
        grValvaDex05.Visible = False
        grValvaDex03.Visible = False
        grValvaDex04.Visible = False

        ' ValvaDex01 Parameter
        txtNotificationPhone.Clear()
        txtNotificationmail.Clear()
        chkSMSStart.Checked = False
        chkSMSLow.Checked = False
        chkSMSEND.Checked = False
        chkEmailStart.Checked = False
        chkEmailLow.Checked = False
        chkEmailEnd.Checked = False
        ' The range is set before the value, so 0 always lies within 0 to 32000.
        nmValvadex01Value.Minimum = 0
        nmValvadex01Value.Maximum = 32000
        nmValvadex01Value.Value = 0
        chkOverPowered.Checked = False
        pnalert.Visible = False
        grme1.Visible = False
        grme2.Visible = False
        grmw1.Visible = False
        grmw2.Visible = False
    End Sub


End Class
