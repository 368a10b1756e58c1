' Reads and switches remote devices through an HTTP API, using the login and password from
' ST3(166) and ST3(167). Devices are addressed under an organization id and a branch id.
' GetOrganisation and GetBranch fetch these ids and cache them in clGlobal.icyOrganization and
' clGlobal.icyBranch. GetDevice and setdevice fill that cache first when it is empty, and they
' make no device request while either id is still empty. ChangeDevice builds the JSON body that
' setdevice sends with PUT, and DoLog appends requests, responses and errors to a daily text file
' under the user's Documents folder.
Imports System.Web.Script.Serialization
Imports System.Net.Mail
Imports System.Net
Imports Chilkat
Imports System.IO
Imports System.Data.OleDb
Imports JalveRix

Public Class icy

#Region "declarations"
    ''' <summary>
    ''' One serializer is shared by every deserialization in the instance.
    ''' </summary>
    Dim ser As New JavaScriptSerializer()

#End Region

#Region "Functions"
    ''' <summary>
    ''' If the HTTP call itself fails, Exit Sub returns before the assignment at the end, so
    ''' clGlobal.icyOrganization keeps its previous value.
    ''' </summary>
    Public Sub GetOrganisation()
        Dim lOrganisation As New Organisation

        Try
            Dim http As New Http
            Dim req As New HttpRequest
            Dim resp As HttpResponse
            Dim sRet As String

            http.Login = ST3(166)
            http.Password = ST3(167)

            req.Path = "/icyapi/v1/organization"
            req.HttpVerb = "GET"

            http.FollowRedirects = True
            resp = http.SynchronousRequest(ST3(165), ST2(290), ST1(320), req)

            DoLog(1, ST3(165) & req.Path)
            If (http.LastMethodSuccess <> True) Then
                'call failed.
                Debug.WriteLine(http.LastErrorText)
                Exit Sub
            End If

            sRet = resp.BodyStr

            Dim sReturn As String = sRet

            DoLog(2, sReturn)

            ' The body is treated as a JSON array. Stripping the brackets lets a one-element array
            ' such as [{"organization":"x"}] deserialize as the single object
            ' {"organization":"x"}.
            sReturn = sReturn.Replace("]", "").Replace("[", "")

            lOrganisation = DirectCast(ser.Deserialize(sReturn, GetType(Organisation)), Organisation)

        Catch ex As Exception
            ' On an exception, the organization falls back to a fixed name, so the global is set
            ' to that name instead of being emptied.
            lOrganisation.organization = ("Zenvanex")
            MessageBox.Show(ex.Message, "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            DoLog(3, ex.Message)
        End Try

        If lOrganisation IsNot Nothing AndAlso lOrganisation.organization IsNot Nothing Then
            clGlobal.icyOrganization = lOrganisation.organization
        Else
            clGlobal.icyOrganization = ""
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while the organization is empty. A failed call leaves clGlobal.icyBranch
    ''' unchanged. A deserialization exception leaves lBranch.branch as Nothing, which empties the
    ''' global.
    ''' </summary>
    Public Sub GetBranch()
        If clGlobal.icyOrganization.Length > 0 Then
            Dim lBranch As New Branch

            Try
                Dim http As New Http
                Dim req As New HttpRequest
                Dim resp As HttpResponse

                Dim sRet As String

                http.Login = ST3(166)
                http.Password = ST3(167)

                req.Path = "/icyapi/v1/organization/" & clGlobal.icyOrganization & "/branch"
                req.HttpVerb = "GET"

                http.FollowRedirects = True
                resp = http.SynchronousRequest(ST3(165), ST2(290), ST1(320), req)

                DoLog(1, ST3(165) & req.Path)
                If (http.LastMethodSuccess <> True) Then
                    'call failed.
                    Debug.WriteLine(http.LastErrorText)
                    Exit Sub
                End If

                sRet = resp.BodyStr
                DoLog(2, sRet)

                sRet = sRet.Replace("]", "").Replace("[", "")

                lBranch = DirectCast(ser.Deserialize(sRet, GetType(Branch)), Branch)

            Catch ex As Exception
                DoLog(3, ex.Message)
            End Try

            If lBranch IsNot Nothing AndAlso lBranch.branch IsNot Nothing Then
                clGlobal.icyBranch = lBranch.branch
            Else
                clGlobal.icyBranch = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the default-constructed Campere when the organization or branch cannot be resolved,
    ''' or when the request fails or throws.
    ''' </summary>
    Public Function GetDevice(ByVal lDevice As Long) As clsLibrary.Campere
        Dim Campere As New clsLibrary.Campere

        If clGlobal.icyOrganization.Length = 0 Then
            GetOrganisation()
        End If

        If clGlobal.icyOrganization.Length > 0 Then
            If clGlobal.icyBranch.Length = 0 Then
                GetBranch()
            End If

            If clGlobal.icyBranch.Length > 0 Then
                Try
                    Dim http As New Http
                    Dim req As New HttpRequest
                    Dim resp As HttpResponse

                    Dim sRet As String

                    http.Login = ST3(166)
                    http.Password = ST3(167)

                    req.Path = "/icyapi/v1/organization/" & clGlobal.icyOrganization & "/branch/" & clGlobal.icyBranch & "/devices/campere/" & lDevice & "?fromcache=true"
                    req.HttpVerb = "GET"

                    http.FollowRedirects = True
                    resp = http.SynchronousRequest(ST3(165), ST2(290), ST1(320), req)

                    DoLog(1, ST3(165) & req.Path)
                    If (http.LastMethodSuccess <> True) Then
                        'call failed.
                        MessageBox.Show(http.LastErrorText)

                    Else

                        sRet = resp.BodyStr
                        DoLog(2, sRet)

                        ' Deserialize returns Object, and the assignment converts it implicitly to
                        ' Campere.
                        Campere = ser.Deserialize(sRet, GetType(clsLibrary.Campere))


                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    DoLog(3, ex.Message)
                End Try
            End If
        End If

        GetDevice = Campere

    End Function

    ''' <summary>
    ''' Returns True once the PUT call succeeds; the response body is only logged, not inspected.
    ''' Exit Function on failure returns the unassigned result, which is False.
    ''' </summary>
    Function setdevice(ByVal ldevice As Long, ByVal onoff As Boolean, ByVal power As Decimal) As Boolean
        ' put action
        Dim lReturn As Boolean = False

        ' Power is clamped inside ChangeDevice before the body is sent.
        Dim lvalue As String = ChangeDevice(ldevice, onoff, power)

        If clGlobal.icyOrganization.Length = 0 Then
            GetOrganisation()
        End If

        If clGlobal.icyOrganization.Length > 0 Then
            If clGlobal.icyBranch.Length = 0 Then
                GetBranch()
            End If

            If clGlobal.icyBranch.Length > 0 Then
                Try
                    Dim req As HttpRequest = New HttpRequest()
                    Dim http As Http = New Http()
                    Dim resp As HttpResponse
                    Dim sResp As String

                    http.Login = ST3(166)
                    http.Password = ST3(167)

                    req.HttpVerb = "PUT"
                    req.Path = "/icyapi/v1/organization/" & clGlobal.icyOrganization & "/branch/" & clGlobal.icyBranch & "/devices/campere/" & ldevice

                    DoLog(1, ST3(165) & req.Path)
                    DoLog(4, lvalue)

                    ' The body is encoded as UTF-8, and the header declares the same charset.
                    req.LoadBodyFromString(lvalue, "utf-8")
                    req.AddHeader("Content-Type", "application/json; charset=utf-8")

                    http.FollowRedirects = True
                    resp = http.SynchronousRequest(ST3(165), ST2(290), ST1(320), req)

                    If (Not http.LastMethodSuccess) Then
                        Debug.WriteLine(http.LastErrorText)
                        Exit Function
                    End If

                    lReturn = True
                    sResp = resp.BodyStr
                    DoLog(4, sResp)

                Catch ex As Exception
                    DoLog(3, ex.Message)
                End Try
            End If
        End If
        setdevice = lReturn

    End Function

    ''' <summary>
    ''' Sends the bytes with WebRequest and returns the response text, or "" if any step throws.
    ''' </summary>
    Private Function SendRequest(ByVal uri As Uri, ByVal jsonDataBytes As Byte(), ByVal contentType As String, ByVal method As String) As String
        Dim lvalue As String = ""

        Try
            ' Create the web request  
            Dim request As WebRequest = HttpWebRequest.Create(uri)

            request.ContentType = contentType
            request.Method = method
            ' ContentLength must be set before the request stream is opened and written.
            request.ContentLength = jsonDataBytes.Length

            Dim cr As New NetworkCredential(ST3(166), ST3(167)) 'login: 166 password 167
            request.Credentials = cr

            ' Get the request stream.  
            Dim requestStream As Object = request.GetRequestStream()

            requestStream.Write(jsonDataBytes, 0, jsonDataBytes.Length)

            requestStream.Close()

            ' Get the response.  
            Dim responseStream As Stream = request.GetResponse().GetResponseStream()

            ' Open the stream using a StreamReader for easy access.  
            Dim reader As New StreamReader(responseStream)
            ' Read the content.  
            lvalue = reader.ReadToEnd()

            ' Cleanup the streams.  
            reader.Close()
            responseStream.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            DoLog(3, ex.Message)
        End Try

        Return lvalue
    End Function

    ''' <summary>
    ''' Clamps power before building the body: 20 becomes 16, 10 stays 10, 6 stays 6, and 5 becomes
    ''' 4. ChangeDevice(12, True, 10) returns
    ''' {"devicetype":"campere","deviceid":12,"campereparameters":{"enabled":true,"power":10}}.
    ''' </summary>
    Public Function ChangeDevice(ByVal lDevice As Long, Optional lonoff As Boolean = True, Optional lpower As Decimal = 16) As String
        Dim lreturn As String
        Dim dpower = lpower

        If lpower > 16 Then
            dpower = 16
        End If

        If dpower < 6 Then
            dpower = 4
        End If


        lreturn = ""
        lreturn = lreturn & "{""devicetype"":""campere"","
        lreturn = lreturn & """deviceid"":" & lDevice & ","
        lreturn = lreturn & """campereparameters"":"
        lreturn = lreturn & "{"
        lreturn += """enabled"":" & IIf(lonoff, "true", "false") & ","
        ' Str always writes a period as the decimal separator and puts a leading space before
        ' non-negative numbers, which Trim removes, so 10.5 stays 10.5 whatever the culture.
        lreturn = lreturn & """power"":" & Trim(Str(dpower))
        lreturn = lreturn & "}"
        lreturn = lreturn & "}"

        Return lreturn
    End Function

    ''' <summary>
    ''' Send selects the label: 1 is Send, 2 Receive, 3 Error and 4 PUT; any other code writes the
    ''' value with no label. The file is named log plus the yyyyMMdd date and is opened for
    ''' appending. A logging failure shows a warning but is not rethrown.
    ''' </summary>
    Private Sub DoLog(ByVal Send As Integer, ByVal lValue As String)

        Try

            Dim lLog As String
            lLog = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            lLog = IO.Path.Combine(lLog, "icy")
            If Not My.Computer.FileSystem.DirectoryExists(lLog) Then
                My.Computer.FileSystem.CreateDirectory(lLog)
            End If

            lLog = IO.Path.Combine(lLog, "log" & Format(Now, "yyyyMMdd") & ".txt")

            Dim lLogValue As String = ""
            If Send = 1 Then
                ' The leading blank line separates one request's entries from the previous ones.
                lLogValue = vbCrLf & "Send :" & vbCrLf
            Else
                If Send = 2 Then
                    lLogValue = "Receive : " & vbCrLf
                Else
                    If Send = 3 Then
                        lLogValue = "Error : " & vbCrLf
                    Else
                        If Send = 4 Then
                            lLogValue = "PUT : " & vbCrLf
                        End If
                    End If
                End If
            End If

            lLogValue = lLogValue & lValue & vbCrLf

            Using writer As New StreamWriter(lLog, True)
                writer.WriteLine(lLogValue)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
#End Region

End Class

''' <summary>
''' JavaScriptSerializer fills these properties by matching the JSON key names.
''' </summary>
Class Organisation
    Public Property organization() As String
End Class

Class Branch
    Public Property branch() As String
End Class
