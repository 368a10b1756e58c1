' Stand-in for the postal-code lookup server (getzip.php) that JalveRix clCommon.GetPostalInfo asks
' (setting postalcodeurl), for Zoeken -> Postcodes and the customer card.
'   GET /presys/getzip.php?country=<ISO>&zip=<code>&zipcom=<letters>
' answers from postalcodes.txt beside this program (lines country;zip;zipcom;city;street;state): each
' line of that country and zip (and of those letters when zipcom is given, as for a Dutch code) is one
' entry "country/zip/city/street/state<br>", and the list ends with a line break; "NO RESULT<br>"
' when no line matches. The caller reads fields 2-4 of an entry and offers a choice between several.
Imports System.IO
Imports System.Net

Module PostalCodes
    ReadOnly Codes As String()() = File.ReadAllLines(Path.Combine(AppContext.BaseDirectory, "postalcodes.txt")).
        Where(Function(l) l.Contains(";"c)).Select(Function(l) l.Split(";"c)).ToArray()

    Sub Answer(ctx As HttpListenerContext)
        If ctx.Request.Url.AbsolutePath <> "/presys/getzip.php" Then Reply(ctx, 404, "not found") : Return
        Dim q = ctx.Request.QueryString
        Dim country = If(q("country"), "").Trim(), zip = If(q("zip"), "").Trim(), zipcom = If(q("zipcom"), "").Trim()
        Dim found = Codes.Where(Function(c) c(0).Equals(country, StringComparison.OrdinalIgnoreCase) AndAlso c(1) = zip AndAlso
                                    (zipcom = "" OrElse c(2).Equals(zipcom, StringComparison.OrdinalIgnoreCase))).ToList()
        If found.Count = 0 Then Reply(ctx, 200, "NO RESULT<br>") : Return
        Reply(ctx, 200, String.Concat(found.Select(Function(c) String.Join("/", c(0), c(1), c(3), c(4), c(5)) & "<br>")) & vbCrLf)
    End Sub
End Module
