' Starts up the main form: it signs in the user, restores layout choices, and finds and opens the
' database connection. Connection details come from PreLoadConnection when it has text, otherwise
' from CM.Read_Last_Config, with My.Settings as a fallback that is also saved to a file. After the
' database opens, the user can be signed in automatically from a stored name, and a monthly
' camping barometer export may run. In VIRTUAL mode the database work is skipped and
' tmrVirtuzlLogon takes over sign-in. Any failure in the main block goes to mysql.Errorhandler
' instead of stopping the form from loading.
#Region "Imports"

Imports System.Windows.Forms

Imports Velsarix.publics
Imports JalveRix.clGlobal
Imports JalveRix.clCommon

Imports ADODB

Imports VB = Microsoft.VisualBasic

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

#Region "Private variables"

#End Region

#Region " Form Events"

    Private Sub frmmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Holds the most recent SQL text so that the outer Catch can pass the query that was
        ' running to mysql.Errorhandler.
        Dim mylogmessage As String = ""
        Try
            ' The unlock result is stored in blnChilkatUnlock; an exception here only shows a
            ' warning, and loading goes on.
            blnChilkatUnlock = chilkatGlob.UnlockBundle("YOUR_CHILKAT_UNLOCK_CODE")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try

        Try
            Mainform = Me
        Catch ex As Exception
            MessageBox.Show("Mainform is not initialised", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try

        Try
            LastErrorMail = Now()
            ' Dutch is loaded before any user is known, so the UI has text during sign-in; an
            ' automatic sign-in can switch the language later.
            CurrentLanguage = Languages.Dutch
            LoadLanguage(CurrentLanguage)
            Translate()

            UserLogon()
            blnLogonLoaded = True
            pnMessage.Width = 10
            ' Register values come back as the strings "0" or "1" and are converted to Boolean by
            ' VB, so the defaults "0" and "1" mean hidden and shown.
            Me.WeerToolStripMenuItem1.Checked = CM.GetRegister(Me.Name, "weathervisible", "0")
            ToolStrip.Visible = CM.GetRegister(Me.Name, "toolstripvisible", "1")
            ' Each menu check mark is copied from the visibility just restored, so the menu and
            ' the layout start out in step.
            Me.ToolBarToolStripMenuItem.Checked = Me.ToolStrip.Visible
            Me.C1StatusBar1.Visible = CM.GetRegister(Me.Name, "statusbarvisible", "1")
            Me.StatusBarToolStripMenuItem.Checked = Me.C1StatusBar1.Visible
            Me.pnMessage.Visible = CM.GetRegister(Me.Name, "messageboardvisible", "0")
            Me.MessageBoardrechtsToolStripMenuItem.Checked = Me.pnMessage.Visible
            MBR1.Checked = My.Settings.MBR1
            MBR2.Checked = My.Settings.MBR2
            MBR3.Checked = My.Settings.MBR3
            MBR4.Checked = My.Settings.MBR4
            MBR5.Checked = My.Settings.MBR5
            MBR6.Checked = My.Settings.MBR6
            MBR7.Checked = My.Settings.MBR7
            MBR8.Checked = My.Settings.MBR8
            If Not VIRTUAL Then
                ' ODBC5 is read from the ProductName section, key "ODBC"/"5", and is "0" when no
                ' value is stored.
                ODBC5 = GetSetting(My.Application.Info.ProductName, "ODBC", "5", "0")
                DBLOADED = True
                Me.tmrBackupGroundStart.Enabled = True
                Me.tmrStatusMessages.Enabled = True

                Dim strconnection As String

                ' A preloaded connection takes priority, in the field order
                ' server;database;uid;pwd;port, and the Open menu is hidden so this connection
                ' cannot be replaced.
                If PreLoadConnection.Length > 0 Then
                    Dim strData As String() = Strings.Split(PreLoadConnection, ";")
                    Server = strData(0)
                    Database = strData(1)
                    UID = strData(2)
                    PWD = strData(3)
                    ' The port is only set when a fifth field exists; if that field cannot be
                    ' converted, the Catch falls back to 3306.
                    If UBound(strData) >= 4 Then
                        Try
                            MysqlPort = strData(4)
                        Catch ex As Exception
                            MysqlPort = 3306
                        End Try
                    End If
                    Me.OpenToolStripMenuItem.Visible = False

                Else
                    ' If no last configuration can be read, the My.Settings values are used and
                    ' saved as an encrypted file, so that a later start can read them.
                    If Not CM.Read_Last_Config() Then
                        Server = My.Settings.server
                        Database = My.Settings.database
                        PWD = My.Settings.pwd
                        UID = My.Settings.uid
                        If Server.Length > 0 And Database.Length > 0 Then
                            If Not My.Computer.FileSystem.DirectoryExists(PRESYSFOLDER) Then
                                My.Computer.FileSystem.CreateDirectory(PRESYSFOLDER)
                            End If
                            Dim strPresysconnectionPath As String = PRESYSFOLDER & "last_presys_connection.pdn"

                            ' The plain text is one "key:value" line per field and always records
                            ' port 3306; it is encrypted before being written over any existing
                            ' file.
                            strconnection = "server:" & Server & vbNewLine & _
                                            "database:" & Database & vbNewLine & _
                                            "pwd:" & PWD & vbNewLine & _
                                            "uid:" & UID & vbNewLine & _
                                            "port:" & "3306"
                            strconnection = CM.Encrypt(strconnection)
                            If My.Computer.FileSystem.FileExists(strPresysconnectionPath) Then
                                My.Computer.FileSystem.DeleteFile(strPresysconnectionPath)
                            End If

                            My.Computer.FileSystem.WriteAllText(strPresysconnectionPath, strconnection, False)
                        End If
                    End If
                End If

                ' Both server and database must be non-empty to open the database; otherwise
                ' NoDatabase runs and the conversion menu item is shown.
                If Server.Length > 0 And Database.Length > 0 Then
                    Me.databaseconnected()
                    Me.Initdatabase(DatabaseAction.OPEN)
                    _ML = ST1(214)
                    Dim aantaldagen As Long = 6
                    ' ST3(109) is read as a yyyy-MM-dd shaped string with fixed substring
                    ' positions (0–3, 5–6, 8–9); when it is empty, aantaldagen keeps its default
                    ' of 6.
                    If ST3(109).Length > 0 Then
                        Dim startjaar As String = ST3(109).Substring(0, 4)
                        Dim startmaand As String = ST3(109).Substring(5, 2)
                        Dim startdag As String = ST3(109).Substring(8, 2)
                        LastLicenceCheck = DateSerial(startjaar, startmaand, startdag)
                        aantaldagen = DateDiff(DateInterval.Day, LastLicenceCheck, Now.Date)
                    End If

                    ' With Autologon left at "0", the normal logon runs; otherwise the stored
                    ' AutologonName is looked up in tblusers with a bound parameter.
                    If Not CM.GetRegister("Common", "Autologon", "0") Then
                        Me.UserLogon()
                    Else
                        Dim mycn As Connection
                        mycn = mysql.open()
                        Dim myrs As New Recordset
                        Try
                        Dim autheid = CM.GetRegister("Common", "AutologonName", "")
                        mylogmessage = " SELECT flduserid,fldfunction,fldlanguage,fldusername from tblusers where fldusername = ?;"
                        Dim mycmd As New ADODB.Command
                        mycmd.ActiveConnection = mycn
                        mycmd.CommandText = mylogmessage
                        mycmd.Parameters.Append(mycmd.CreateParameter("fldusername", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 255, CStr(autheid)))
                        myrs.Open(mycmd)
                        If Not myrs.EOF Then
                            CurrentUser = myrs.Fields("flduserid").Value
                            CurrentUsername = myrs.Fields("fldusername").Value
                            CurrentUserFunction = myrs.Fields("fldfunction").Value
                            ' A user whose stored language differs reloads the language and
                            ' translates again before UserLogon(True) runs.
                            If myrs.Fields("fldlanguage").Value <> CurrentLanguage Then
                                CurrentLanguage = myrs.Fields("fldlanguage").Value
                                LoadLanguage(CurrentLanguage)
                                Translate()
                            End If
                            UserLogon(True)
                        Else
                            CurrentUser = 0
                            CurrentUsername = ""
                            CurrentUserFunction = UserFunction.uf_LightUser
                            UserLogon()
                        End If
                        Finally
                            ' The recordset is closed only if it actually opened, because the Open
                            ' call may have thrown; the connection is always handed back.
                            If myrs.State = ObjectStateEnum.adStateOpen Then myrs.Close()
                            mysql.Close(mycn)
                        End Try
                    End If
                Else

                    NoDatabase()
                    Me.ConverterenDatabaseToolStripMenuItem.Visible = True

                End If

                ' The background image is a file path from the register, used only if the file
                ' still exists.
                Dim strBackground As String = CM.GetRegister("Common", "Background", "")
                If strBackground.Length > 0 Then
                    If My.Computer.FileSystem.FileExists(strBackground) Then
                        Dim bm As New System.Drawing.Bitmap(strBackground)
                        Me.BackgroundImage = bm
                    End If
                End If

                Me.tmrConnection.Enabled = True
                Me.tmrBackupGroundStart.Enabled = True
                ' Settings 197 and 198 in tblsettings2 (terminal 0) hold the year and month of the
                ' next export; they default to 2008 and 12 when the rows are missing.
                If ST1(208) Then
                    'camping barometer handling
                    Dim calc As Integer = 2008
                    Dim calm As Integer = 12
                    Dim tempcn As Connection = mysql.open()
                    mylogmessage = "select fldvalue from tblsettings2 where fldterminal = 0 and fldid = " & 197 & ";"
                    Dim tmpRs As New Recordset
                    tmpRs.Open(mylogmessage, tempcn)
                    If Not tmpRs.EOF Then
                        calc = tmpRs.Fields("fldvalue").Value
                    End If
                    tmpRs.Close()
                    If calc = 0 Then
                        calc = 2009 'get an existing year to start
                    End If
                    mylogmessage = "select fldvalue from tblsettings2 where fldterminal = 0 and fldid =  " & 198 & ";"
                    tmpRs = New Recordset
                    tmpRs.Open(mylogmessage, tempcn)
                    If Not tmpRs.EOF Then
                        calm = tmpRs.Fields("fldvalue").Value
                    End If
                    tmpRs.Close()

                    mysql.Close(tempcn)

                    ' The export runs only when the current year is past the stored year or the
                    ' current month is past the stored month. For
                    ' example, with a stored year of 2009 and month 3, a start in May exports
                    ' month 3 of 2009 and then stores 2009 and 4. A stored month of 12 is
                    ' exported in a later year and then stores month 1 of the next year.
                    If Now().Year > calc OrElse Now().Month > calm Then
                        ' Moves one month past the stored one and wraps 13 into January of the
                        ' next year; for example, 2010/12 becomes 2011/1.
                        Dim age As Integer = calm + 1
                        Dim ageyear As Integer = calc
                        If age = 13 Then
                            ageyear += 1
                            age = 1
                        End If
                        If ST3(120).Length > 0 Then
                            Dim myocp As New DormeRex.campingbarometer
                            ' Stepping back one month from the advanced values gives the stored
                            ' month again, so 2011/1 exports 2010/12.
                            Dim jaar As Integer = ageyear
                            Dim maand As Integer = age
                            If maand = 1 Then
                                maand = 12
                                jaar -= 1
                            Else
                                maand -= 1
                            End If
                            myocp.CreateXML(jaar, maand)

                            tempcn = mysql.open()
                            Try
                            ' REPLACE INTO writes both rows whether or not they exist, so the next
                            ' start moves on from the month after the one just exported.
                            mylogmessage = "replace into tblsettings2 (fldterminal,fldid,fldvalue)" & _
                                           "values(0," & 197 & "," & ageyear & "),(0," & 198 & "," & age & ");"
                            tempcn.Execute(mylogmessage)
                            Finally
                                mysql.Close(tempcn)
                            End Try
                        Else
                            ' Without a barometer id in ST3(120), nothing is exported or stored,
                            ' so this message comes back on every start until the id is set. When
                            ' _ML is set, the text comes from _TL; otherwise the Dutch literals
                            ' are shown.
                            MessageBox.Show(IIf(_ML, _TL(231), "Camping barometer id is niet ingegeven!") & _
                                            vbLf & _
                                            IIf(_ML, _TL(232), "Algemene instellingen ==> ID cammping barometer)"), _
                                            IIf(_ML, _TL(17), "Waarschuwing"),
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                End If

            Else
                ' The virtual branch skips all database and barometer work, logs the start with
                ' UniqueBrowserID, and leaves sign-in to tmrVirtuzlLogon.
                Me.BackColor = Color.AliceBlue
                CM.WriteLog(UniqueBrowserID & " ==> start")
                ODBC5 = True
                tmrVirtuzlLogon.Enabled = True
            End If


            ' Runs in both branches, so the version label is set whether or not VIRTUAL is on.
            Me.lblupdateversion.Text = IIf(_ML, _TL(230), "Update version : ") & " " & ProgramVersion
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, mylogmessage, 0, False)
        End Try

        ' These hide calls come after the Try, so they run even when the main block failed.
        Me.cpu.Visible = False
        Me.ToolStripLabel1.Visible = False


    End Sub

#End Region
End Class
