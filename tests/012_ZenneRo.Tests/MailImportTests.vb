' Tests deliver website booking mails to the import mail screen, then press its buttons and check
' through SQL that the customer, the reservation and the tblmails row end up linked. A mail
' arrives in one of two ways: through a one-session POP3 listener on loopback port 110, or as a
' tblmails row inserted directly. Booking must run before the screen opens, because it writes the
' label rows that the screen's field matching reads. Mailbox must be started before the screen
' opens, so that the download finds the listener waiting.
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

Namespace Lists
    ''' <summary>Website booking mails through 017's Import mail screen (frmImportMail), with the
    ''' fields a park sets up in 006's mail import screen (tblmaildata): each value runs from its
    ''' label to the line end (CrLf, the default stop).</summary>
    Public Class MailImportTests
        ''' <summary>
        ''' Clears ids 9001 to 9009 first so that repeated runs can insert the same fldid values.
        ''' The tag goes into the subject, name, email and chalet name, so later queries can pick
        ''' out this test's rows.
        ''' </summary>
        Private Shared Function Booking(tag As String) As String
            Exec("delete from tblmaildata where fldid between 9001 and 9009")
            Exec("insert into tblmaildata (fldid,fldtypefield,fldstopdata,fldsearchdata) values (9001,21,0,'Naam:'),(9002,22,0,'Voornaam:'),(9003,32,0,'Email:'),(9004,936,0,'Aankomst:'),(9005,937,0,'Vertrek:'),(9006,805,0,'Volwassenen:'),(9007,938,0,'Chalet:')")
            ST1(2) = True
            Return "From: " & tag & "@gast.example" & vbCrLf & "To: park@camping.example" & vbCrLf & "Subject: Boeking " & tag & vbCrLf & vbCrLf &
                "Naam: " & tag & vbCrLf & "Voornaam: Els" & vbCrLf & "Email: " & tag & "@gast.example" & vbCrLf & "Aankomst: 10/07/2031" & vbCrLf &
                "Vertrek: 14/07/2031" & vbCrLf & "Volwassenen: 2" & vbCrLf & "Chalet: " & tag & "H" & vbCrLf
        End Function

        ''' <summary>A one-message POP3 mailbox on 127.0.0.1:110, the port DownloadPop3 uses without SSL.</summary>
        Private Shared Function Mailbox(mail As String) As Task
            ' Start runs before the task is returned, so the client's connection cannot come
            ' before the listener is listening.
            Dim server = New TcpListener(IPAddress.Loopback, 110)
            server.Start()
            Return Task.Run(Sub()
                                ' Handles a single client. AutoFlush sends each reply at once, and
                                ' the CrLf line ending matches the POP3 line format.
                                Using c = server.AcceptTcpClient(), s = c.GetStream(), r As New IO.StreamReader(s), w As New IO.StreamWriter(s) With {.AutoFlush = True, .NewLine = vbCrLf}
                                    w.WriteLine("+OK POP3")
                                    Do
                                        Dim cmd = r.ReadLine()
                                        If cmd Is Nothing Then Exit Do
                                        Select Case cmd.Split(" "c)(0).ToUpper()
                                            Case "USER", "PASS", "DELE", "NOOP" : w.WriteLine("+OK")
                                            ' Reports one message, sized by the mail's character
                                            ' count.
                                            Case "STAT" : w.WriteLine("+OK 1 " & mail.Length)
                                            ' Any message number gets the same mail. Because the
                                            ' mail already ends in CrLf, the terminating "." lands
                                            ' on its own line.
                                            Case "RETR" : w.Write("+OK" & vbCrLf & mail & "." & vbCrLf)
                                            Case "QUIT" : w.WriteLine("+OK") : Exit Do
                                            ' Any other command, for example LIST or UIDL, is
                                            ' refused.
                                            Case Else : w.WriteLine("-ERR")
                                        End Select
                                    Loop
                                End Using
                                ' Frees port 110 after the session so that the next test can bind
                                ' it again.
                                server.Stop()
                            End Sub)
        End Function

        <Fact>
        Public Sub WebsiteBookingMailBecomesCustomerAndReservation()
            Start()
            Dim tag = T & "b"
            Dim mail = Booking(tag)
            Dim chalet = Exec("insert into tblobjects (fldobjectname,fldsort,fldsection) values ('" & tag & "H',0,1)")
            ST1(188) = True : ST3(52) = "127.0.0.1" : ST3(53) = "camping" : ST3(54) = "geheim"
            Dim box = Mailbox(mail)
            Dim f = Open(New ZenneRo.frmImportMail)
            ' Opening the screen is expected to run the download. The mailbox session must
            ' therefore have ended within five seconds.
            Assert.True(box.Wait(5000))
            Press(f, "mnbtLast")
            Ctl(Of Button)(f, "Button3").PerformClick()
            ' The form opened by Button3 is taken as the newest reservation MDI child.
            Dim r = Main.MdiChildren.OfType(Of ZenneRo.frmReservation)().Last()
            ' The clerk gives the reservation type and saves the card.
            r.cbReservationType.SelectedIndex = Enumerable.Range(0, r.cbReservationType.Items.Count).First(Function(i) r.cbReservationType.Items(i).GetID = ReservationType.Type_Day)
            Press(r, "mnBTSave")
            Dim id = r.cReservationid
            Assert.True(id > 0, String.Join(" # ", Seen))
            Dim cust = CLng(Scalar("select fldcustomer from tblreservation where fldreservationid = " & id))
            ' Expects "2031-07-10 2031-07-14 2 <id>". The dd/mm dates are read day first, and
            ' "Chalet: <tag>H" resolves to the object inserted above.
            Assert.Equal("2031-07-10 2031-07-14 2 " & chalet, CStr(Scalar("select concat_ws(' ',fldbegindate,fldenddate,fldadults,fldobjectid) from tblreservation join tblreservationobjects using (fldreservationid) where fldreservationid = " & id)))
            Assert.Equal(tag & " Els " & tag & "@gast.example", CStr(Scalar("select concat_ws(' ',fldname,fldfirstname1,fldemail1) from tblcustomerids join tblcustomercontacts using (fldcustomerid) where fldindex = 0 and fldcustomerid = " & cust)))
            ' The mail row is flagged handled (1) and points at both the new customer and the new
            ' reservation.
            Assert.Equal("1 " & cust & " " & id, CStr(Scalar("select concat_ws(' ',fldhandled,fldcustomerid,fldreservationid) from tblmails where fldmail like '%Boeking " & tag & "%'")))
            r.Close()
        End Sub

        <Fact>
        Public Sub BookingMailImportsAsCustomer()
            Start()
            Dim tag = T & "c"
            ' Stores the mail directly, so no POP3 session is needed. The returned value serves as
            ' the mail's fldmailid.
            Dim id = Exec("insert into tblmails (fldmail,flddatetime,fldremark) values ('" & Booking(tag) & "',now(),'')")
            Dim f = Open(New ZenneRo.frmImportMail)
            Press(f, "mnbtLast")
            ' Button4 takes the same mail to a customer card instead of a reservation.
            Ctl(Of Button)(f, "Button4").PerformClick()
            Dim c = Main.MdiChildren.OfType(Of ZenneRo.frmCustomer)().Last()
            Press(c, "mnBtSave")
            Dim cust = c.Customer1.CurrentCustomer
            Assert.Equal(tag & " Els", CStr(Scalar("select concat_ws(' ',fldname,fldfirstname1) from tblcustomercontacts where fldindex = 0 and fldcustomerid = " & cust)))
            Assert.Equal("1 " & cust, CStr(Scalar("select concat_ws(' ',fldhandled,fldcustomerid) from tblmails where fldmailid = " & id)))
            c.Close()
        End Sub

        <Fact>
        Public Sub MailAboutACustomerIsLinkedWithoutBeingShown()
            Start()
            ' A subject "cus<id>;..." names the customer the mail belongs to.
            Dim id = Exec("insert into tblmails (fldmail,flddatetime,fldremark) values ('From: a@b.example" & vbCrLf & "Subject: cus" & Cust & ";vraag" & vbCrLf & vbCrLf & "Tot dan',now(),'')")
            Dim f = Open(New ZenneRo.frmImportMail)
            ' The mail is the last one; alone, it is linked at once and the screen closes.
            If Not f.IsDisposed Then Press(f, "mnbtLast")
            Assert.Equal("1 " & Cust, CStr(Scalar("select concat_ws(' ',fldhandled,fldcustomerid) from tblmails where fldmailid = " & id)))
            If Not f.IsDisposed Then f.Close()
        End Sub

        <Fact>
        Public Sub ReplyWithoutAMailOpensNothing()
            Start()
            ' Flags every pending mail as handled, which leaves the screen with no mail when
            ' Button2 is clicked.
            Exec("update tblmails set fldhandled = 1 where fldhandled = 0")
            Dim f = Open(New ZenneRo.frmImportMail)
            Ctl(Of Button)(f, "Button2").PerformClick()
            ' Checks every open form by type name, not just MDI children.
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(m) m.GetType().Name = "frmMail")
            f.Close()
        End Sub

        <Fact>
        Public Sub ArrivalWithoutEnergySettingsIsListedAsOff()
            Start()
            ' The arrival's object has no tblenergysettings row.
            ST1(270) = True
            Dim f = Open(New ZenneRo.frmInOut)
            ' The arrival row with name "<T> Els" must show " | uit" in the vsIN grid.
            Assert.Contains(Rows(f, "vsIN"), Function(r) r.Contains(T & " Els") AndAlso r.Contains(" | uit"))
            f.Close()
        End Sub
    End Class
End Namespace
