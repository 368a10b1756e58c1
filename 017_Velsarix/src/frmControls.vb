' Downloads the text at a URL, decodes it as UTF-8, shows it in a message box and returns it. Any
' failure is written to the console, and the caller gets an empty string instead.
Imports System.IO
Imports JalveRix

Public Class frmcontrols

    Public Function Main(ByVal CmdArgs As String) As Object


        ' Stays empty unless the whole download and read succeed.
        Dim result As String = ""

        Try

            Dim Req As System.Net.WebRequest = _
              System.Net.WebRequest.Create(CmdArgs)


            ' The nested Using blocks dispose the reader, stream and response in reverse order,
            ' even when reading throws.
            Using Resp As System.Net.WebResponse = _
              Req.GetResponse()


            Using Stream As Stream = _
            Resp.GetResponseStream()

            Dim Enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")

            Using SR As StreamReader = _
              New StreamReader(Stream, Enc)


            result = CStr(SR.ReadToEnd())
            MsgBox(result)
            End Using
            End Using
            End Using

        Catch Excep As Exception
            ' Write the exception's stack trace to the console
            Console.WriteLine(Excep.StackTrace)
            Console.WriteLine("Bad URL: {0}", CmdArgs)

        End Try

        Return result


    End Function


    Private Sub frmcontrols_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

   
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Checklicence(True)
    End Sub
End Class
