' Stand-in for the activation web service (a licence server, not rebuilt here). It answers the
' proxy's SOAP 1.1 calls written by hand and always refuses to activate: no key, no constants.
' pedidos.txt beside it holds one order a line: order;licence;account type (0 basic, 1 complete);licences active.

Module Servidor

    ''' <summary>
    ''' Answers requests one at a time in an endless loop: a GET gets a discovery document naming
    ''' the URL, and any other request is read as a SOAP envelope whose first Body child Responder
    ''' answers, wrapped as that name plus Response. A call that fails becomes a 500 soap:Fault.
    ''' strPedido matches pedidos.txt by order, or by licence when the order is empty.
    ''' </summary>
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const TempUri As String = "http://tempuri.org/"

    Sub Main(ByVal args As String())
        Dim url As String = If(args.Length > 0, args(0), "http://127.0.0.1:45535/wsActivar.asmx")
        Dim listener As New HttpListener
        listener.Prefixes.Add(New Uri(New Uri(url), "/").ToString)
        listener.Start()
        Console.WriteLine("srvActivar escuchando en " & url)
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Dim status As Integer = 200
            Dim xml As String
            Try
                If ctx.Request.HttpMethod = "GET" Then
                    xml = "<discovery xmlns=""http://schemas.xmlsoap.org/disco/""><soap address=""" & url & """ xmlns:q1=""" & TempUri & """ binding=""q1:wsActivarSoap"" xmlns=""http://schemas.xmlsoap.org/disco/soap/"" /></discovery>"
                Else
                    Dim doc As New XmlDocument
                    doc.Load(ctx.Request.InputStream)
                    Dim llamada As XmlElement = doc.GetElementsByTagName("Body", SoapNs)(0).FirstChild
                    xml = Sobre(llamada.LocalName & "Response", Responder(llamada))
                End If
            Catch ex As Exception
                status = 500
                xml = Sobre("Fault", "<faultcode>soap:Server</faultcode><faultstring>" & SecurityElement.Escape(ex.Message) & "</faultstring>", False)
            End Try
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & xml)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "text/xml; charset=utf-8"
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub

    Private Function Sobre(ByVal elemento As String, ByVal cuerpo As String, Optional ByVal enTempUri As Boolean = True) As String
        Return "<soap:Envelope xmlns:soap=""" & SoapNs & """><soap:Body><" & If(enTempUri, elemento & " xmlns=""" & TempUri & """", "soap:" & elemento) & ">" & cuerpo & "</" & If(enTempUri, "", "soap:") & elemento & "></soap:Body></soap:Envelope>"
    End Function

    Private Function Valor(ByVal llamada As XmlElement, ByVal nombre As String) As String
        Dim nodo As XmlNode = llamada.Item(nombre, TempUri)
        Return If(nodo Is Nothing, "", nodo.InnerText.Trim)
    End Function

    Private Function Responder(ByVal llamada As XmlElement) As String
        Select Case llamada.LocalName
            Case "bolLogin"
                Dim ok As Boolean = XmlConvert.ToDouble(Valor(llamada, "dblClave")) = Now.Day / Now.Month
                Return "<bolLoginResult>" & XmlConvert.ToString(ok) & "</bolLoginResult>"
            Case "strPedido"
                Dim pedido As String = Valor(llamada, "strNumPedido"), licencia As String = Valor(llamada, "strLicencia")
                Dim campos As String() = {"", "", "0", "0"}
                For Each linea As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "pedidos.txt"))
                    Dim c As String() = linea.Split(";"c)
                    If c.Length = 4 AndAlso If(pedido <> "", c(0) = pedido, c(1) = licencia) Then campos = c : Exit For
                Next
                Return "<strPedidoResult>" & campos(0) & "</strPedidoResult><numCuenta>" & campos(2) & "</numCuenta><strActivas>" & campos(3) & "</strActivas>"
            Case "strActivar"
                Return "<strActivarResult>" & SecurityElement.Escape("El pedido " & Valor(llamada, "strNumPedido") & " no se puede activar: el servidor de activación lo rechaza.") & "</strActivarResult>"
        End Select
        Throw New InvalidOperationException("Método desconocido: " & llamada.LocalName)
    End Function
End Module
