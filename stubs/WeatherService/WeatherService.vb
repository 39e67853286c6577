' Stand-in for the weather web service, a server that can't be had here: a small SOAP 1.1 server
' on 127.0.0.1 for the one operation the program calls, getWeatherbyCityName. It answers from
' cities.txt beside it, one row per city: city|province|temperature|weather|wind|icon|icon.
' Usage: mono WeatherService.exe [port], port 8731 by default.
Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Text
Imports System.Xml

Module WeatherService
    Const Ns As String = "http://WebXml.com.cn/"

    Sub Main(ByVal args() As String)
        Dim port As String = If(args.Length > 0, args(0), "8731")
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Weather stand-in on http://127.0.0.1:" & port & "/")
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim request As New XmlDocument
        request.Load(context.Request.InputStream)
        Dim city As String = request.GetElementsByTagName("theCityName", Ns)(0).InnerText
        Dim items As New StringBuilder
        For Each item As String In Weather(city)
            items.Append("<string>").Append(SecurityElement.Escape(item)).Append("</string>")
        Next
        Dim bytes() As Byte = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
            "<getWeatherbyCityNameResponse xmlns=""" & Ns & """><getWeatherbyCityNameResult>" & items.ToString() &
            "</getWeatherbyCityNameResult></getWeatherbyCityNameResponse></soap:Body></soap:Envelope>")
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    ''' <summary>
    ''' The items in the service's order: province, city, code, picture, update time, temperature,
    ''' date and weather, wind, and the two icon names; an unknown city gets "nothing.gif" icons.
    ''' </summary>
    Private Function Weather(ByVal city As String) As String()
        For Each line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cities.txt"))
            Dim f() As String = line.Split("|"c)
            If f(0) = city Then
                Return {f(1), f(0), "", f(0) & ".jpg", Now.ToString("yyyy-MM-dd HH:mm:ss"), f(2), Now.ToString("M月d日") & " " & f(3), f(4), f(5), f(6)}
            End If
        Next
        Return {"", city, "", "", "", "", "", "", "nothing.gif", "nothing.gif"}
    End Function
End Module
