' Designer half of the webinterface window. InitializeComponent builds the window: a clock label,
' two right-to-left continuous progress bars (reservation, max 60, and request, max 240), a
' read-only multiline log box, five buttons, several labels, a tray NotifyIcon and a 950 ms timer.
' The fields hold countdown counters and helper objects from the JalveRix library. The window has
' no control box and opens centred on screen.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInterface
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Field initializers like this run at the start of the constructor, before
    ''' InitializeComponent, so these helper objects exist before any control does.
    ''' </summary>
    Private mysql As New JalveRix.clMySQL
    ''' <summary>
    ''' Starts at 60, matching the reservation progress bar's Maximum and initial Value, so that bar
    ''' begins full.
    ''' </summary>
    Private ReservationCheck As Byte = 60
    ''' <summary>
    ''' A Byte holds only 0 to 255, so ReqCheck must stay at or below 255 or this constant
    ''' conversion no longer compiles.
    ''' </summary>
    Private RequestCheck As Byte = ReqCheck
    Private MessageCounter As Int32 = 0
    Private Mailcounter As Int32 = 20
    Private External As String = ""
    Private ModuleDir As String = ""
    Private blnBuzy As Boolean = False

    Private cm As New JalveRix.clCommon
    Private web As New JalveRix.clWeb
    ''' <summary>
    ''' Has no initializer, so it starts at 0.
    ''' </summary>
    Private customercheck As Int32

    ''' <summary>
    ''' Every WithEvents control stays Nothing until InitializeComponent runs, so code that touches
    ''' controls must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form's Dispose still runs even when disposing the
        ' component container throws.
        Try
            ' Components is Nothing until InitializeComponent runs, and managed parts are released
            ' only when disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInterface))
        Me.lbldate = New System.Windows.Forms.Label()
        Me.tmrClock = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBarReservation = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ProgressBarRequest = New System.Windows.Forms.ProgressBar()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblrequestcounter = New System.Windows.Forms.Label()
        Me.lblreservationcheck = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btTestUpload = New System.Windows.Forms.Button()
        Me.lblconnection = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbldate
        '
        Me.lbldate.AutoSize = True
        Me.lbldate.Location = New System.Drawing.Point(17, 16)
        Me.lbldate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(42, 17)
        Me.lbldate.TabIndex = 0
        Me.lbldate.Text = "Clock"
        '
        'tmrClock
        '
        Me.tmrClock.Interval = 950
        '
        'ProgressBarReservation
        '
        Me.ProgressBarReservation.Location = New System.Drawing.Point(162, 66)
        Me.ProgressBarReservation.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressBarReservation.Maximum = 60
        Me.ProgressBarReservation.Name = "ProgressBarReservation"
        Me.ProgressBarReservation.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ProgressBarReservation.RightToLeftLayout = True
        Me.ProgressBarReservation.Size = New System.Drawing.Size(591, 24)
        Me.ProgressBarReservation.Step = 1
        Me.ProgressBarReservation.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBarReservation.TabIndex = 4
        Me.ProgressBarReservation.Value = 60
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 73)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Reservering controle"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 105)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Request controle"
        '
        'ProgressBarRequest
        '
        Me.ProgressBarRequest.Location = New System.Drawing.Point(164, 98)
        Me.ProgressBarRequest.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressBarRequest.Maximum = 240
        Me.ProgressBarRequest.Name = "ProgressBarRequest"
        Me.ProgressBarRequest.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ProgressBarRequest.RightToLeftLayout = True
        Me.ProgressBarRequest.Size = New System.Drawing.Size(591, 24)
        Me.ProgressBarRequest.Step = 1
        Me.ProgressBarRequest.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBarRequest.TabIndex = 7
        Me.ProgressBarRequest.Value = 240
        '
        'txtMessage
        '
        Me.txtMessage.BackColor = System.Drawing.Color.White
        Me.txtMessage.Location = New System.Drawing.Point(16, 130)
        Me.txtMessage.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMessage.Size = New System.Drawing.Size(737, 386)
        Me.txtMessage.TabIndex = 8
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(581, 9)
        Me.lblVersion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(68, 17)
        Me.lblVersion.TabIndex = 9
        Me.lblVersion.Text = "Version : "
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(21, 524)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(188, 59)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Test E-mail"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(567, 527)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(188, 57)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Module stoppen"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipText = "Velsarix Webinterface"
        Me.NotifyIcon1.BalloonTipTitle = "Velsarix Web Interface"
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Velsarix online interface"
        Me.NotifyIcon1.Visible = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(229, 527)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(188, 57)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "Verbergen"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(425, 527)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(133, 57)
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "Manueel"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(328, 20)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 17)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "v20150702"
        '
        'lblrequestcounter
        '
        Me.lblrequestcounter.AutoSize = True
        Me.lblrequestcounter.Location = New System.Drawing.Point(452, 21)
        Me.lblrequestcounter.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblrequestcounter.Name = "lblrequestcounter"
        Me.lblrequestcounter.Size = New System.Drawing.Size(0, 17)
        Me.lblrequestcounter.TabIndex = 15
        '
        'lblreservationcheck
        '
        Me.lblreservationcheck.AutoSize = True
        Me.lblreservationcheck.Location = New System.Drawing.Point(524, 21)
        Me.lblreservationcheck.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblreservationcheck.Name = "lblreservationcheck"
        Me.lblreservationcheck.Size = New System.Drawing.Size(12, 17)
        Me.lblreservationcheck.TabIndex = 16
        Me.lblreservationcheck.Text = "."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(581, 26)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 17)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "min. 965"
        '
        'btTestUpload
        '
        Me.btTestUpload.Location = New System.Drawing.Point(28, 594)
        Me.btTestUpload.Margin = New System.Windows.Forms.Padding(4)
        Me.btTestUpload.Name = "btTestUpload"
        Me.btTestUpload.Size = New System.Drawing.Size(180, 36)
        Me.btTestUpload.TabIndex = 18
        Me.btTestUpload.Text = "test upload"
        Me.btTestUpload.UseVisualStyleBackColor = True
        '
        'lblconnection
        '
        Me.lblconnection.AutoSize = True
        Me.lblconnection.Location = New System.Drawing.Point(229, 594)
        Me.lblconnection.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblconnection.Name = "lblconnection"
        Me.lblconnection.Size = New System.Drawing.Size(0, 17)
        Me.lblconnection.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(581, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(173, 17)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Minimum db version = 266"
        '
        'frmInterface
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(772, 649)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblconnection)
        Me.Controls.Add(Me.btTestUpload)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblreservationcheck)
        Me.Controls.Add(Me.lblrequestcounter)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.ProgressBarRequest)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBarReservation)
        Me.Controls.Add(Me.lbldate)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmInterface"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Webinterface"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbldate As Label
    ''' <summary>
    ''' Created with the components container, so disposing the form also disposes this timer and
    ''' the NotifyIcon.
    ''' </summary>
    Friend WithEvents tmrClock As Timer
    Friend WithEvents ProgressBarReservation As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Maximum and Value are both 240, so this bar also begins full.
    ''' </summary>
    Friend WithEvents ProgressBarRequest As System.Windows.Forms.ProgressBar
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents TextControl1 As TXTextControl.TextControl
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblrequestcounter As System.Windows.Forms.Label
    Friend WithEvents lblreservationcheck As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btTestUpload As System.Windows.Forms.Button
    Friend WithEvents lblconnection As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
