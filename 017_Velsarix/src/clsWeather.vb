Imports System.Xml

''' <summary>
''' The weather of a location id (Frmweather, testpdf): reads the forecast feed (RSS with the
''' yweather elements condition, forecast, astronomy and wind) from the address in the setting
''' weatherurl, with w=id and u=unit (c or f) as query.
''' </summary>
Public Class clsWeather
    Private ReadOnly xml As String
    Private ReadOnly doc As New XmlDocument
    Private ReadOnly ns As XmlNamespaceManager

    Public Sub New(lID As String, lUnit As String)
        Using wc As New Net.WebClient With {.Encoding = Text.Encoding.UTF8}
            xml = wc.DownloadString(My.Settings.weatherurl & "?w=" & Uri.EscapeDataString(lID) & "&u=" & lUnit)
        End Using
        doc.LoadXml(xml)
        ns = New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("yweather", "http://xml.weather.yahoo.com/ns/rss/1.0")
    End Sub

    Private Function Attr(lElement As String, lName As String) As String
        Dim n As XmlElement = doc.SelectSingleNode("//yweather:" & lElement, ns)
        Return If(n Is Nothing, "", n.GetAttribute(lName))
    End Function

    Public Function getXML() As String
        Return xml
    End Function
    Public Function Current() As String
        Return Attr("condition", "temp")
    End Function
    Public Function [Case]() As String
        Return Attr("condition", "text")
    End Function
    Public Function Type() As String
        Return Attr("condition", "code")
    End Function
    Public Function day() As String
        Return Attr("forecast", "day")
    End Function
    Public Function Low() As String
        Return Attr("forecast", "low")
    End Function
    Public Function high() As String
        Return Attr("forecast", "high")
    End Function
    Public Function Sunrise() As String
        Return Attr("astronomy", "sunrise")
    End Function
    Public Function Sunset() As String
        Return Attr("astronomy", "sunset")
    End Function
    Public Function Wind() As String
        Return Attr("wind", "speed")
    End Function
    Public Function Winddirection() As String
        Return Attr("wind", "direction")
    End Function
    ''' <summary>The address of the condition picture in the item's description.</summary>
    Public Function GetImage() As String
        Dim d As XmlNode = doc.SelectSingleNode("//item/description")
        Dim m = Text.RegularExpressions.Regex.Match(If(d Is Nothing, "", d.InnerText), "<img src=""([^""]+)""")
        Return m.Groups(1).Value
    End Function
End Class
