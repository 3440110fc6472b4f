' Each job as its users run it: the harness (Arnes) in the installation's folder, beside the stand-in
' product, with its own HOME, so that the registry that it reads and writes is the test's own.
Public Class PruebasActivador

    Private Shared ReadOnly instalacion As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly casa As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Private Function Mono(ByVal exe As String, ByVal argumentos As String) As String
        Dim inicio As New ProcessStartInfo("mono", """" & exe & """ " & argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Path.GetDirectoryName(exe)}
        inicio.EnvironmentVariables("HOME") = casa
        Using proceso As Process = Process.Start(inicio)
            Dim salida As Task(Of String) = proceso.StandardOutput.ReadToEndAsync()
            If Not proceso.WaitForExit(60000) Then proceso.Kill()
            Return salida.Result
        End Using
    End Function

    Private Function Activador(ByVal ParamArray acciones As String()) As String
        Return Mono(Path.Combine(instalacion, "apActivador.Tests.exe"), String.Join(" ", acciones))
    End Function

    <Fact>
    Public Sub AbrirMuestraElProductoSuSerieYSuLicencia()
        Mono(Path.Combine(instalacion, "GestorComercio.exe"), "1234567")
        Dim salida As String = Activador()
        Assert.Contains("Text=Activación de : Gestor Comercio", salida)
        Assert.Contains("txtVersion.Text=3.2.1", salida)
        Assert.Contains("txtSerie.Text=123-456-789-012-345", salida)
        Assert.Contains("txtSerie.ReadOnly=True", salida)
        Assert.Contains("txtLicencia.Text=1234567", salida)
    End Sub

    <Fact>
    Public Sub LaAyudaAbreFrmAyuda()
        Assert.Contains("frmAyuda: El número de PEDIDO", Activador("imgAyuda"))
    End Sub
End Class
