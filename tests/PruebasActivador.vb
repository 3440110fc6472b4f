' Each job as its users run it: the harness (Arnes) in the installation's folder, beside the stand-in
' product, with its own HOME, so that the registry that it reads and writes is the test's own.
Public Class PruebasActivador

    ''' <summary>
    ''' The test's own output folder is also treated as the installation, so apActivador.Tests.exe
    ''' and GestorComercio.exe are expected to be copied beside the test assembly.
    ''' </summary>
    Private Shared ReadOnly instalacion As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' Four ".." steps climb from the output folder to the folder that holds both tests and stubs,
    ''' so the output must sit exactly four levels below it.
    ''' </summary>
    Private Shared ReadOnly stubs As String = Path.GetFullPath(Path.Combine(instalacion, "..", "..", "..", "..", "stubs"))
    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so each test gets its own random folder under the
    ''' temp directory as HOME and never sees another test's settings.
    ''' </summary>
    Private ReadOnly casa As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ''' <summary>
    ''' abrir.sh is pointed at this folder, and the tests read abiertas.txt from it to see which
    ''' addresses were opened.
    ''' </summary>
    Private ReadOnly escritorio As String = Path.Combine(casa, "escritorio")

    ' The desktop's opener of addresses, as the README's start command sets it up.
    Public Sub New()
        ' WaitForExit keeps the constructor from returning before the opener is set up, so no test
        ' can start the activator while the opener is still missing.
        Process.Start("sh", String.Join(" ", Path.Combine(stubs, "escritorio", "abrir.sh"), "--en", escritorio, "http://www.activacion.example", "mailto:info@soporte.example")).WaitForExit()
    End Sub

    Private Function Mono(ByVal exe As String, ByVal argumentos As String) As String
        ' The working directory is the exe's folder, so a copy run from another folder (as in
        ' SinPaqueteAvisaAbreLaWebYTermina) looks for its neighbouring files there.
        Dim inicio As New ProcessStartInfo("mono", """" & exe & """ " & argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .WorkingDirectory = Path.GetDirectoryName(exe)}
        inicio.EnvironmentVariables("HOME") = casa
        inicio.EnvironmentVariables("ESCRITORIO") = escritorio
        ' Putting escritorio first on PATH lets any program placed there take precedence over a
        ' system program with the same name.
        inicio.EnvironmentVariables("PATH") = escritorio & ":" & inicio.EnvironmentVariables("PATH")
        Using proceso As Process = Process.Start(inicio)
            ' Both streams are drained asynchronously before waiting, because reading one to its
            ' end while the child blocks on a full buffer of the other could hang both processes.
            Dim salida As Task(Of String) = proceso.StandardOutput.ReadToEndAsync(), errores As Task(Of String) = proceso.StandardError.ReadToEndAsync()
            ' After 60 seconds the process is killed; Result then returns whatever had been
            ' written before its streams closed.
            If Not proceso.WaitForExit(60000) Then proceso.Kill()
            ' Standard output and standard error are joined, so an assertion can match text from
            ' either stream, but lines from the two are not interleaved in time.
            Return salida.Result & errores.Result
        End Using
    End Function

    ' The activator, with the activation service's stand-in started first as the README's start command does.
    Private Function Activador(ByVal conServicio As Boolean, ByVal ParamArray acciones As String()) As String
        Return ActivadorEn(instalacion, conServicio, acciones)
    End Function

    Private Function ActivadorEn(ByVal carpeta As String, ByVal conServicio As Boolean, ByVal acciones As String()) As String
        Dim servicio As Process = Nothing
        If conServicio Then
            ' The service's path is derived by swapping tests/bin for stubs/srvActivar/bin, so
            ' both projects must build into the same subfolders below bin.
            Dim exe As String = Path.Combine(instalacion.Replace(Path.Combine("tests", "bin"), Path.Combine("stubs", "srvActivar", "bin")), "srvActivar.exe")
            servicio = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Reading the first line waits for the service's message, printed only after
            ' listener.Start, so the activator never connects before the port is open.
            servicio.StandardOutput.ReadLine()
        End If
        Try
            ' Actions are joined with spaces and split again into arguments, so no single action
            ' may contain a space.
            Return Mono(Path.Combine(carpeta, "apActivador.Tests.exe"), String.Join(" ", acciones))
        Finally
            ' Killing and awaiting the service even when the activator fails frees its fixed port
            ' before the next test starts another instance.
            If servicio IsNot Nothing Then
                servicio.Kill()
                servicio.WaitForExit()
            End If
        End Try
    End Function

    ' The stand-in product: with a licence number it saves it as the product does; without one it prints its Opciones.
    Private Function Producto(ByVal licencia As String) As String
        ' With "" the command ends in a bare space, the product receives no argument, and it
        ' prints its settings instead of saving one.
        Return Mono(Path.Combine(instalacion, "GestorComercio.exe"), licencia)
    End Function

    <Fact>
    Public Sub AbrirMuestraElProductoSuSerieYSuLicencia()
        ' Saving the licence first gives the activator a value to read into txtLicencia when it
        ' loads.
        Producto("1234567")
        Dim salida As String = Activador(False)
        Assert.Contains("Text=Activación de : Gestor Comercio", salida)
        Assert.Contains("txtVersion.Text=3.2.1", salida)
        Assert.Contains("txtSerie.Text=123-456-789-012-345", salida)
        Assert.Contains("txtSerie.ReadOnly=True", salida)
        Assert.Contains("txtLicencia.Text=1234567", salida)
    End Sub

    <Fact>
    Public Sub LaAyudaAbreFrmAyuda()
        ' The harness clicks imgAyuda through OnClick, then prints the opened form's name and its
        ' first control's text.
        Assert.Contains("frmAyuda: El número de PEDIDO", Activador(False, "imgAyuda"))
    End Sub

    <Fact>
    Public Sub ConectarHabilitaActivarOAvisaSinServicio()
        Dim salida As String = Activador(True)
        Assert.Contains("btnValidar.Text=ACTIVAR", salida)
        Assert.Contains("btnValidar.Enabled=True", salida)
        Assert.DoesNotContain("MsgBox", salida)
        salida = Activador(False)
        ' With no service, the connection warning is the message box the harness prints, and
        ' ACTIVAR stays disabled.
        Assert.Contains(": No se puede establecer una conexión con el servidor de activación.", salida)
        Assert.Contains("btnValidar.Enabled=False", salida)
    End Sub

    <Fact>
    Public Sub UnPedidoMuestraSusLicenciasActivasYSuVersion()
        Producto("1234567")
        ' Order 1001 comes back from pedidos.txt as account type 1 and 1 licence active, so the
        ' form shows "- 1" and checks rblCompleta; 1002 gives type 0 and 0 active.
        Dim salida As String = Activador(True, "txtPedido=1001")
        Assert.Contains("lblActivas.Text=- 1", salida)
        Assert.Contains("rblCompleta.Checked=True", salida)
        salida = Activador(True, "txtPedido=1002")
        Assert.Contains("lblActivas.Text=- 0", salida)
        Assert.Contains("rblBasica.Checked=True", salida)
        Assert.Contains("rblCompleta.Checked=False", salida)
    End Sub

    <Fact>
    Public Sub ActivarMuestraElRechazoDelServicioYNoGuardaNada()
        Producto("1234567")
        ' The harness answers the confirmation with its first button, so the request reaches the
        ' service, which always rejects it.
        Dim salida As String = Activador(True, "txtPedido=1002", "btnValidar")
        Assert.Contains(": ¿Está seguro que desa continuar con el registro de la aplicación?", salida)
        Assert.Contains("MsgBox Activación de : Gestor Comercio: El pedido 1002 no se puede activar", salida)
        Assert.Contains("btnValidar.Enabled=True", salida)
        Dim registro As String = Producto("")
        ' Lines end in vbLf because Console output on Mono under Unix uses a line feed as the
        ' newline.
        Assert.Contains("LicenciaRegistro=1234567" & vbLf & "ClaveRegistro=" & vbLf & "ContraClave=" & vbLf, registro)
    End Sub

    <Fact>
    Public Sub ActivarConMasDeUnaLicenciaActivaAvisaYTermina()
        Producto("1234567")
        Dim salida As String = Activador(True, "txtPedido=1003", "btnValidar")
        Assert.Contains(": Ha superado el número de licencias disponible para su comercio.", salida)
        ' The harness prints the Text= lines only while the form is still open at the end, so
        ' their absence shows that the activator ended on its own.
        Assert.DoesNotContain("Text=", salida)
        Assert.Equal("http://www.activacion.example" & vbLf, File.ReadAllText(Path.Combine(escritorio, "abiertas.txt")))
    End Sub

    <Fact>
    Public Sub ActivarSinLicenciaNoHaceNada()
        Dim salida As String = Activador(True, "btnValidar")
        ' Exactly one message box means a click without a licence stops after its first warning.
        Assert.Single(salida.Split(vbLf).Where(Function(linea) linea.StartsWith("MsgBox")))
        Assert.Contains("txtLicencia.Text=" & vbLf, salida)
        Assert.Contains("txtClaveDeActivacion.Text=" & vbLf, salida)
    End Sub

    <Fact>
    Public Sub LosEnlacesLlevanLaWebYElCorreoAlEscritorio()
        ' Each link is clicked through OnLinkClicked with its first Link, and each opened address
        ' adds one line to abiertas.txt in click order.
        Activador(False, "lnkCydelio", "lnkMail")
        Assert.Equal("http://www.activacion.example" & vbLf & "mailto:info@soporte.example" & vbLf, File.ReadAllText(Path.Combine(escritorio, "abiertas.txt")))
    End Sub

    <Fact>
    Public Sub CancelarArrancaElProductoYTermina()
        Producto("1234567")
        Dim salida As String = Activador(False, "btnCancelar")
        Assert.Contains("Gestor Comercio" & vbLf & "LicenciaRegistro=1234567", salida)
        Assert.DoesNotContain("Text=", salida)
    End Sub

    <Fact>
    Public Sub SinPaqueteAvisaAbreLaWebYTermina()
        Dim carpeta As String = Directory.CreateDirectory(Path.Combine(casa, "sinpaquete")).FullName
        For Each archivo As String In Directory.GetFiles(instalacion)
            ' Leaving out every GestorComercio file and serie.txt gives an installation without
            ' the product.
            If Not Path.GetFileName(archivo).StartsWith("GestorComercio") AndAlso Not archivo.EndsWith("serie.txt") Then File.Copy(archivo, Path.Combine(carpeta, Path.GetFileName(archivo)))
        Next
        Dim salida As String = ActivadorEn(carpeta, False, {})
        Assert.Contains(": No tiene instalado ningún paquete de ", salida)
        Assert.DoesNotContain("Text=", salida)
        Assert.Equal("http://www.activacion.example" & vbLf, File.ReadAllText(Path.Combine(escritorio, "abiertas.txt")))
    End Sub

    <Fact>
    Public Sub CalcularMD5DaElHashEnHexadecimal()
        Using forma As New apActivador.frmACtivador
            ' The expected value is the well-known MD5 of "abc", written as 32 lowercase
            ' hexadecimal digits.
            Assert.Equal("900150983cd24fb0d6963f7d28e17f72", forma.CalcularMD5("abc"))
        End Using
    End Sub
End Class
