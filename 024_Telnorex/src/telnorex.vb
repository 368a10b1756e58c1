' Holds an access-control customer record (names, an active flag, an anti-passback flag, badges
' with validity windows and access profiles) and stores it as a delimited text file in a telnorex
' folder under the temp directory. A TelnorexCustomer is built with a code that names its file.
' Its setters and Add, Clear and Delete methods change it in memory, ToFile writes every field and
' returns the written text, and FromFile reads that text back and replaces the fields. Badge and
' Access only hold values, which the customer writes field by field. CreateCustomerSearch builds a
' fixed-width search key from a customer id and an index.
Imports JalveRix
Public Class telnorex

    Public Username As String = "YOUR_USERNAME"
    Public Password As String = "YOUR_PASSWORD"

    ''' <summary>
    ''' Each instance writes to and reads from only the file named by its code, so two customers
    ''' with the same code share one file on disk.
    ''' </summary>
    Public Class TelnorexCustomer
        Dim Firstname As String = ""
        Dim Lastname As String = ""
        Dim Active As Boolean = True
        Dim IgnoreAntipassback As Boolean
        Dim Badges As New List(Of Badge)
        Dim AccessProfiles As New List(Of Access)
        ''' <summary>
        ''' Set once by the constructor. It is the file name used by FromFile and ToFile and the
        ''' first field of toString.
        ''' </summary>
        Dim code As String
        Public Sub New(lcode As String)
            code = lcode
        End Sub
        Public Sub SetNames(lfirstname As String, lLastName As String)
            Firstname = lfirstname
            Lastname = lLastName
        End Sub
        Public Sub SetActive(Optional lActive As Boolean = True)
            Active = lActive
        End Sub
        Public Sub SetIgnoreAntiPassBack(Optional lIgnoreAntiPassBack As Boolean = False)
            IgnoreAntipassback = lIgnoreAntiPassBack
        End Sub
        Public Sub AddBadge(lValid As Boolean, lNumber As String, lfrom As DateTime, lTill As DateTime)
            Badges.Add(New Badge(lValid, lNumber, lfrom, lTill))
        End Sub
        Public Sub AddAccessProfile(lID As Integer, lDecription As String)
            AccessProfiles.Add(New Access(lID, lDecription))
        End Sub
        Public Sub ClearBadges()
            Badges.Clear()
        End Sub
        Public Sub ClearAccessProfiles()
            AccessProfiles.Clear()
        End Sub
        Public Sub DeleteBadge(lNumber As String)
            For i As Integer = 0 To Badges.Count - 1
                ' Removes the first badge whose number equals lNumber, ignoring
                ' case. Exit For is required: RemoveAt shifts later items down, and the loop bound
                ' was fixed at the old count.
                If String.Compare(lNumber, Badges(i).GetNumber, True) = 0 Then
                    Badges.RemoveAt(i)
                    Exit For
                End If
            Next
        End Sub
        ''' <summary>
        ''' Returns the raw file text, or an empty string when no file exists; in that case every
        ''' field keeps its current value. Fields are split on "#;#" in the order ToFile writes
        ''' them: first name, last name, active, ignore-anti-passback, badges, profiles.
        ''' </summary>
        Public Function FromFile() As String
            Dim returnvalue As String = ""
            Dim tmppath As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "telnorex")
            If Not My.Computer.FileSystem.DirectoryExists(tmppath) Then
                My.Computer.FileSystem.CreateDirectory(tmppath)
            End If
            ' The file name is the code alone, with no extension.
            tmppath = IO.Path.Combine(tmppath, code)
            If My.Computer.FileSystem.FileExists(tmppath) Then
                Dim SR As New IO.StreamReader(tmppath)
                Dim Filecontent As String = SR.ReadToEnd()
                returnvalue = Filecontent
                SR.Close()
                Dim splCSText = Split(Filecontent, "#;#")

                Firstname = splCSText(0)
                Lastname = splCSText(1)
                Active = CBool(splCSText(2))
                IgnoreAntipassback = CBool(splCSText(3))
                Dim Splbadges = Split(splCSText(4), "#.#")
                ' Badges and profiles are cleared before parsing, so the file replaces the
                ' in-memory lists rather than adding to them.
                Badges.Clear()
                For Each sbadge As String In Splbadges
                    ' An empty list was saved as an empty field, and splitting it yields one empty
                    ' string, which this check skips.
                    If sbadge.Length > 0 Then
                        Dim spbadge() As String = Split(sbadge, "#!#")
                        Dim Lactive As Boolean = CBool(spbadge(0))
                        Dim LNumber As String = spbadge(1)
                        ' The format must match the one ToFile writes, or ParseExact throws on the
                        ' stored date.
                        Dim lfrom As DateTime = DateTime.ParseExact(spbadge(2), "yyyy-MM-dd HH:mm:ss", Nothing)
                        Dim ltill As DateTime = DateTime.ParseExact(spbadge(3), "yyyy-MM-dd HH:mm:ss", Nothing)
                        Badges.Add(New Badge(Lactive, LNumber, lfrom, ltill))
                    End If
                Next
                AccessProfiles.Clear()
                Dim SplAccessProfiels = Split(splCSText(5), "#.#")
                For Each saccess As String In SplAccessProfiels
                    If saccess.Length > 0 Then
                        Dim sPA() As String = Split(saccess, "#!#")
                        AccessProfiles.Add(New Access(CInt(sPA(0)), sPA(1)))
                    End If
                Next
            End If
            Return returnvalue
        End Function
        ''' <summary>
        ''' Writes the record in the layout FromFile expects. Top-level fields are joined by "#;#",
        ''' list entries by "#.#" and an entry's own fields by "#!#". A badge is saved as valid,
        ''' number, from and till, and a profile as id and description. Values are written as they
        ''' are, so a name or number that contains one of these separators will split differently
        ''' when it is read back.
        ''' </summary>
        Public Function ToFile() As String
            Dim returnvalue As String = ""
            Dim tmppath As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "telnorex")
            If Not My.Computer.FileSystem.DirectoryExists(tmppath) Then
                My.Computer.FileSystem.CreateDirectory(tmppath)
            End If
            tmppath = IO.Path.Combine(tmppath, code)
            Dim Filecontent As String = ""
            Filecontent &= Firstname
            Filecontent &= "#;#" & Lastname
            ' Flags are written as the words true and false, which CBool in FromFile turns back
            ' into Booleans.
            Filecontent += "#;#" & IIf(Active, "true", "false")
            Filecontent += "#;#" & IIf(IgnoreAntipassback, "true", "false")
            Dim tmpBadges As String = ""
            For Each bg As Badge In Badges
                ' A separator goes only between entries, so one badge leaves no "#.#" and no
                ' badges leaves an empty field.
                If tmpBadges.Length > 0 Then
                    tmpBadges &= "#.#"
                End If
                tmpBadges += IIf(bg.GetValid, "true", "false") & "#!#" & bg.GetNumber() & "#!#" & Format(bg.GetFrom, "yyyy-MM-dd HH:mm:ss") & "#!#" _
                             & Format(bg.GetTill, "yyyy-MM-dd HH:mm:ss")
            Next
            Filecontent += "#;#" & tmpBadges
            Dim tmpAccProfs As String = ""
            For Each acPr As Access In AccessProfiles
                If tmpAccProfs.Length > 0 Then
                    tmpAccProfs &= "#.#"
                End If
                ' Str puts a leading space before a non-negative number, so Trim is needed; for id
                ' 7 Str gives " 7" and the stored text is "7".
                tmpAccProfs += Trim(Str(acPr.GetID)) & "#!#" & acPr.GetDesciption()
            Next
            Filecontent += "#;#" & tmpAccProfs
            ' The False argument overwrites any earlier file for this code instead of appending to
            ' it.
            Dim Sw As New IO.StreamWriter(tmppath, False)
            Sw.Write(Filecontent)
            Sw.Close()

            returnvalue = Filecontent
            Return returnvalue
        End Function

        Public Function GetActive() As Boolean
            Return Active
        End Function
        Public Function GetIgnoreAntipassback() As Boolean
            Return IgnoreAntipassback
        End Function
        Public Function GetFirstname() As String
            Return Firstname
        End Function
        Public Function GetLAstname() As String
            Return Lastname
        End Function
        ''' <summary>
        ''' Returns the internal list itself, so a caller's changes to it change this customer and
        ''' what the next ToFile writes.
        ''' </summary>
        Public Function GetBadges() As IList(Of Badge)
            Return Badges
        End Function
        Public Function getAccessProfiles() As List(Of Access)
            Return AccessProfiles
        End Function

        ''' <summary>
        ''' Uses single semicolons, unlike the file format, and leaves out badges and profiles.
        ''' </summary>
        Public Overrides Function toString() As String
            Return code & ";" + Firstname & ";" + Lastname & ";" & IIf(Active, "true", "false") & ";" & IIf(IgnoreAntipassback, "true", "false")
        End Function
    End Class

    ''' <summary>
    ''' Holds one badge number with a validity flag and a from and till time, all set only by the
    ''' constructor.
    ''' </summary>
    Public Class Badge
        Dim Valid As Boolean = True
        Dim Number As String
        Dim from As DateTime
        Dim till As DateTime
        Public Sub New(lValid As Boolean, lNumber As String, lFrom As DateTime, lTill As DateTime)
            Valid = lValid
            Number = lNumber
            from = lFrom
            till = lTill
        End Sub

        Public Function GetValid() As Boolean
            Return Valid
        End Function
        Public Function GetNumber() As String
            Return Number
        End Function
        Public Function GetFrom() As DateTime
            Return from
        End Function
        Public Function GetTill() As DateTime
            Return till
        End Function

        Public Overrides Function toString() As String
            Return Valid.toString + ";" + Number + ";" + from.toString + ";" + till.toString
        End Function
    End Class

    ''' <summary>
    ''' Pairs an access profile id with its description.
    ''' </summary>
    Public Class Access
        Public id As Integer
        Public Description As String
        Public Sub New(lID As Integer, lDescription As String)
            id = lID
            Description = lDescription
        End Sub

        Public Function GetID() As Integer
            Return id
        End Function
        Public Function GetDesciption() As String
            Return Description
        End Function

        Public Overrides Function toString() As String
            Return id & ";" & Description
        End Function
    End Class

    Public Function CreateCustomerSearch(customerid As Long, index As Integer)

        ' Each number is trimmed, padded to eight digits, then cut from the right, giving eight
        ' digits for the id and three for the index. For id 42 and index 5 this gives "00000042"
        ' and "005", so the key is "00000042.005". An id of 123456789 keeps only its last eight
        ' digits, "23456789".
        Return Right(Trim(Str(customerid)).PadLeft(8, "0"), 8) & "." & Right(Trim(Str(index)).PadLeft(8, "0"), 3)
    End Function

End Class
