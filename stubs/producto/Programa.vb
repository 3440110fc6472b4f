' Stand-in for the product that the activator serves (a host program, not rebuilt here).
' With a licence number it saves it where the product does; without one, as CANCELAR starts it,
' it prints its name and the Opciones values that it finds.
Module Programa

    Sub Main(ByVal args As String())
        Dim producto As String = FileVersionInfo.GetVersionInfo(GetType(Programa).Assembly.Location).ProductName
        If args.Length > 0 Then
            SaveSetting(producto, "Opciones", "LicenciaRegistro", args(0))
            Return
        End If
        Console.WriteLine(producto)
        For Each valor As String In {"LicenciaRegistro", "ClaveRegistro", "ContraClave"}
            Console.WriteLine(valor & "=" & GetSetting(producto, "Opciones", valor))
        Next
    End Sub
End Module
