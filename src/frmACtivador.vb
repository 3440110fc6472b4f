Imports System.Text
Imports System.Security.Cryptography
Imports System.IO
Imports System.Threading.Thread
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' Activation form: on load it finds the installed program's folder, serial file and version, and
''' reads the saved licence. A background thread connects to the activation web service in the
''' meantime. Validating sends order, licence, serial and version to the service and, on a numeric
''' reply, stores the licence, a hash and the returned key under the program's settings key.
''' </summary>
Public Class frmACtivador
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Web service proxy shared by cnxOK, which sets its Url and Timeout and logs in,
    ''' txtPedido_Validating and btnValidar_Click.
    ''' </summary>
    Private wsActivar As New srvActivar.srvActivar
    ''' <summary>
    ''' Set only by cnxOK from the service's login call; while it is False, order lookup and
    ''' validation do nothing, so a failed connection leaves activation unavailable.
    ''' </summary>
    Private bolLogin As Boolean = False

    ''' <summary>
    ''' Both keys are set in Load: rgOPCIONES is the program's Opciones key and rgAPP its parent;
    ''' btnValidar_Click writes by reopening Opciones writable through rgAPP.
    ''' </summary>
    Dim rgOPCIONES As RegistryKey, rgAPP As RegistryKey
    ''' <summary>
    ''' Path of the first sibling executable found by the first search; btnCancelar_Click launches
    ''' it on exit, and while it stays empty File.Exists is false so nothing is launched.
    ''' </summary>
    Private strEjecutable As String = ""
    ''' <summary>
    ''' Each step narrows the install folder in di: own folder, then the Installer folders list,
    ''' then a recursive registry search; errors in each Try are swallowed, so di keeps the last
    ''' value that was set.
    ''' </summary>
    Private Sub frmActivador_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim fileInfo As New System.IO.FileInfo(Application.ExecutablePath)

        ' The connection check runs on its own thread so the form can load while discovery waits
        ' on the network.
        Dim proceso As New Thread(AddressOf cnxOK)
        proceso.Start()

        Dim di As DirectoryInfo
        Dim fi As FileInfo()
        Dim ffirma As FileInfo() = Nothing
        Dim Licencia As String = ""

        di = fileInfo.Directory
        Dim nombreSoft As String = ""
        Try


            fi = di.GetFiles("*.exe", SearchOption.AllDirectories)

            Dim bolEncontrado As Boolean

            bolEncontrado = False
            If fi.Length > 0 Then
                For i As Integer = 0 To fi.Length - 1
                    If fi(i).Name.ToUpper.IndexOf("REMOTO") = -1 Then
                        ' Names are compared on the text before the first dot, so "App.Setup.exe"
                        ' compares as "APP" and the activator itself is skipped.
                        If fi(i).Name.Split(".")(0).ToUpper <> fileInfo.Name.Split(".")(0).ToUpper Then
                            strEjecutable = fi(i).FullName
                            bolEncontrado = True
                            Exit For
                        End If
                    End If
                Next
            End If
            If Not bolEncontrado Then

                ' Value names under Installer\Folders are folder paths; only those containing the
                ' fixed tag are scanned. This pass never sets strEjecutable, it only moves di.
                Dim rutas As String() = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Installer\Folders").GetValueNames
                For x As Integer = 0 To rutas.Length - 1
                    If rutas(x).ToUpper.IndexOf("CYDELIO") <> -1 Then
                        di = New DirectoryInfo(rutas(x))
                        fi = di.GetFiles("*.exe", SearchOption.AllDirectories)
                        If fi.Length > 0 Then
                            For y As Integer = 0 To fi.Length - 1
                                If fi(y).Name.ToUpper.IndexOf("REMOTO") = -1 Then
                                    If fi(y).Name.Split(".")(0).ToUpper <> fileInfo.Name.Split(".")(0).ToUpper Then
                                        bolEncontrado = True
                                        Exit For
                                    End If
                                End If
                            Next


                            ' Leaves the outer loop with di still pointing at the matching folder,
                            ' which the second Try then searches.
                            If bolEncontrado Then Exit For
                        End If
                    End If
                Next


                ' The form is shown and painted before the recursive registry search, which can
                ' walk a large tree.
                Me.Show()
                Me.Refresh()
                Application.DoEvents()

                If Not bolEncontrado Then
                    'Lo buscamos en el registro
                    di = New DirectoryInfo(strDameRutaInstalacion("SOFTWARE"))
                End If

            End If


        Catch ex As Exception
            'No nos interesa q pase nada.
        End Try


        Try

            'Buscamos el archivo del número de serie, donde pueda estar
            ffirma = di.GetFiles("*serie*.txt", SearchOption.AllDirectories)


            If ffirma.Length > 0 Then ' Tiene el archivo de serie, la mete en txt explicativo de serie y licencia
                Licencia = ffirma(0).OpenText().ReadToEnd.Trim
            Else
                MsgBox("No tiene instalado ningún paquete de CYDELIO.", MsgBoxStyle.Information, Me.Text)
                ' lnkCydelio is passed as sender because the handler uses the sender's text as the
                ' target to open; btnCancelar_Click then ends the whole application.
                lnkCydelio_LinkClicked(lnkCydelio, Nothing)
                btnCancelar_Click(btnCancelar, Nothing)
                Exit Sub
            End If
            fi = di.GetFiles("*.exe", SearchOption.AllDirectories)

            If fi.Length > 0 Then
                'Buscamos el que NO sea remoteadmin
                For i As Integer = 0 To fi.Length - 1
                    ' Besides REMOTO, any name containing "UN" is skipped, e.g. "unins000.exe", so
                    ' the first remaining executable supplies the product name and version.
                    If fi(i).Name.ToUpper.IndexOf("REMOTO") = -1 AndAlso fi(i).Name.ToUpper.IndexOf("UN") = -1 Then
                        If fi(i).Name.Split(".")(0).ToUpper <> fileInfo.Name.Split(".")(0).ToUpper Then
                            nombreSoft = FileVersionInfo.GetVersionInfo(fi(i).FullName).ProductName
                            Me.txtVersion.Text = FileVersionInfo.GetVersionInfo(fi(i).FullName).ProductVersion
                            ' The title minus its prefix is later used as the settings key name,
                            ' so accented vowels are replaced here, e.g. "Gestión" becomes
                            ' "Gestion".
                            Me.Text = "Activación de : " & nombreSoft.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ó", "o").Replace("ú", "u").Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ó", "O").Replace("Ú", "U")
                            Exit For
                        End If
                    End If
                Next
            ElseIf fi.Length = 0 Then
                MsgBox("No tiene instalado ningún paquete de CYDELIO.", MsgBoxStyle.Information, Me.Text)
                lnkCydelio_LinkClicked(lnkCydelio, Nothing)
                btnCancelar_Click(btnCancelar, Nothing)
                Exit Sub
            End If


        Catch ex As Exception
        End Try


        txtSerie.Text = Licencia
        ' The serial box is locked only when a non-empty numeric serial was read; otherwise the
        ' user can type one.
        txtSerie.ReadOnly = (Licencia.Trim <> "" AndAlso IsNumeric(Licencia))

        ' Without the settings root key there is nothing to read, so the licence box stays empty.
        If IsNothing(My.Computer.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings")) Then Exit Sub

        Try

            ' The key named after the unaccented title is tried first, then the raw ProductName;
            ' when the first is found, nombreSoft switches to that name so rgAPP below opens the
            ' same branch.
            rgOPCIONES = My.Computer.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\" & Me.Text.Replace("Activación de : ", "") & "\Opciones\")

            If IsNothing(rgOPCIONES) Then
                rgOPCIONES = My.Computer.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\" & nombreSoft & "\Opciones\")
            Else
                nombreSoft = Me.Text.Replace("Activación de : ", "")
            End If


            If IsNothing(rgOPCIONES) Then
                ' When neither key exists, the program key and its Opciones subkey are created and
                ' Opciones is reopened read-only.
                Dim regAplicacion As RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\", True)
                regAplicacion.CreateSubKey(nombreSoft)
                regAplicacion.OpenSubKey(nombreSoft, True).CreateSubKey("Opciones")
                rgOPCIONES = My.Computer.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\" & nombreSoft & "\Opciones\")
            End If


            rgAPP = My.Computer.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\" & nombreSoft)


            If IsNothing(rgOPCIONES) Then
                MsgBox("No tiene instalado ningún paquete de CYDELIO.", MsgBoxStyle.Information, Me.Text)
                lnkCydelio_LinkClicked(lnkCydelio, Nothing)
                btnCancelar_Click(btnCancelar, Nothing)
                Exit Sub
            End If
            ' A previously saved licence, if present, fills txtLicencia.
            Dim arrString As String() = rgOPCIONES.GetValueNames
            For i As Integer = 0 To arrString.Length - 1
                If arrString(i) = "LicenciaRegistro" Then
                    txtLicencia.Text = My.Computer.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\" & nombreSoft & "\Opciones\").GetValue("LicenciaRegistro")
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Launches the found program and then End stops the application, so callers in Load and
    ''' btnValidar_Click never continue past this call.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        If IO.File.Exists(strEjecutable) Then
            Shell(strEjecutable)
        End If
        GC.Collect()

        Me.Close()
        End

    End Sub

    Private Sub lnkCydelio_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCydelio.LinkClicked, lnkMail.LinkClicked
        Dim proc As New Process

        With proc
            ' Link text containing "@" is opened as a lower-cased mailto: address; any other text
            ' is started as given, e.g. a web address.
            .StartInfo.FileName = IIf(sender.text.ToString.IndexOf("@") <> -1, "mailto:" & sender.text.ToString.ToLower, sender.text)
            .Start()
            .Dispose()

        End With

    End Sub

    Private Sub btnValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidar.Click
        ' Only proceeds when the user answers Yes, login has succeeded and a licence is entered;
        ' otherwise only GC.Collect runs.
        If MsgBox("¿Está seguro que desa continuar con el registro de la aplicación?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Activación CYDELIO") = MsgBoxResult.Yes AndAlso bolLogin AndAlso txtLicencia.Text.Trim <> "" Then

            btnValidar.Enabled = False
            Application.DoEvents()
            Try
                Dim strClave As String = "", strPwd1 As String = "", strPwd2 As String = ""

                ' Refreshes lblActivas from the service before the count check below.
                txtPedido_Validating(txtPedido, Nothing)
                ' lblActivas holds "- N"; with dashes removed, "- 2" gives 2 and stops activation,
                ' while a non-numeric label throws into the Catch.
                If CDbl(lblActivas.Text.Replace("-", "").Trim) > 1 Then
                    MsgBox("Ha superado el número de licencias disponible para su comercio.", MsgBoxStyle.Information)
                    lnkCydelio_LinkClicked(lnkCydelio, Nothing)
                    btnCancelar_Click(btnCancelar, Nothing)
                    Exit Sub
                End If

                ' Serial dashes and version dots are stripped, e.g. version "1.2.3" is sent as
                ' "123"; strClave, strPwd1 and strPwd2 are used afterwards to build the stored
                ' values.
                txtClaveDeActivacion.Text = wsActivar.strActivar(txtPedido.Text, txtLicencia.Text, Me.txtSerie.Text.Trim.Replace("-", ""), Me.txtVersion.Text.Replace(".", ""), strClave, strPwd1, strPwd2, Me.Text.Replace("Activación de : ", "")).Trim
                Application.DoEvents()


                ' A non-numeric reply is treated as error text from the service and shown as is.
                If Not IsNumeric(txtClaveDeActivacion.Text) Then
                    MsgBox(txtClaveDeActivacion.Text, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Me.Text)
                Else

                    ' Values are written only under a settings subkey whose name exactly matches
                    ' the title without its prefix.
                    Dim arrString As String() = My.Computer.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings").GetSubKeyNames()

                    For i As Integer = 0 To arrString.Length - 1
                        If arrString(i) = Me.Text.Replace("Activación de : ", "") Then
                            ' CreateSubKey makes subkeys named like the missing values; the
                            ' SetValue calls below then write the values themselves.
                            If IsNothing(rgOPCIONES.GetValue("LicenciaRegistro")) Then rgAPP.OpenSubKey("Opciones", True).CreateSubKey("LicenciaRegistro")
                            If IsNothing(rgOPCIONES.GetValue("ClaveRegistro")) Then rgAPP.OpenSubKey("Opciones", True).CreateSubKey("ClaveRegistro")
                            If IsNothing(rgOPCIONES.GetValue("ContraClave")) Then rgAPP.OpenSubKey("Opciones", True).CreateSubKey("ContraClave")
                            rgAPP.OpenSubKey("Opciones", True).SetValue("LicenciaRegistro", txtLicencia.Text)
                            ' ClaveRegistro stores the lowercase hex MD5 of strPwd1, the
                            ' activation key and strPwd2 joined in that order.
                            rgAPP.OpenSubKey("Opciones", True).SetValue("ClaveRegistro", CalcularMD5(strPwd1 & txtClaveDeActivacion.Text & strPwd2))
                            rgAPP.OpenSubKey("Opciones", True).SetValue("ContraClave", strClave)
                        End If
                    Next
                    MsgBox("Su aplicación ha sido activada con éxito.", MsgBoxStyle.Information, Me.Text)
                    btnCancelar_Click(sender, Nothing)
                End If

            Catch ex As Exception
                ' Any exception in the exchange is reported together with the service URL.
                MsgBox("El servicio web en la URL de pruebas " & wsActivar.Url & " ha respondido : " & ex.Message, MsgBoxStyle.Information, Me.Text)
            End Try

            ' The button stays disabled once a numeric activation key has been received.
            btnValidar.Enabled = Not (txtClaveDeActivacion.Text.Trim <> "" AndAlso IsNumeric(txtClaveDeActivacion.Text))
        End If
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Runs on the background thread started in Load: discovery is tried twice with the configured
    ''' URL, and if both attempts fail the message is shown and bolLogin stays False.
    ''' </summary>
    Public Sub cnxOK()

        Try
            'Comprobamos si hay conexión a Internet
            wsActivar.Url = My.Settings.apActivador_srvActivar_srvActivar
            ' Int32.MaxValue is the largest timeout the proxy accepts, so the discovery call waits
            ' for as long as the proxy allows.
            wsActivar.Timeout = System.Int32.MaxValue

            wsActivar.Discover()

        Catch ex As Exception

            Try
                wsActivar.Url = My.Settings.apActivador_srvActivar_srvActivar
                wsActivar.Discover()


            Catch ex2 As Exception

                MsgBox("No se puede establecer una conexión con el servidor de activación." & vbCrLf & "Póngase en contacto con atención al cliente.", MsgBoxStyle.Information)
                Exit Sub

            End Try


        End Try

        Try


            ' Day divided by month is floating division, e.g. 15 March gives 5 and 10 March gives
            ' 3.333…
            bolLogin = wsActivar.bolLogin(Now.Day / Now.Month)
            ' Turns off cross-thread checks for the whole process so this thread can change the
            ' button below.
            Control.CheckForIllegalCrossThreadCalls = False
            ' Enables and right-aligns the button under the activation key box, then reruns the
            ' order lookup now that bolLogin may be True.
            If Not btnValidar.Enabled Then
                btnValidar.Text = "ACTIVAR"
                btnValidar.Enabled = True
                btnValidar.Width = 110
                btnValidar.Left = txtClaveDeActivacion.Left + txtClaveDeActivacion.Width - btnValidar.Width
                txtPedido_Validating(txtPedido, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtPedido_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPedido.Validating

        ' Uses And, so both sides are always evaluated; a lookup happens only with an order or
        ' licence entered and a successful login.
        If (txtPedido.Text.Trim <> "" OrElse txtLicencia.Text <> "") And bolLogin Then
            Dim numCuenta As Integer = 0
            rblBasica.Checked = False
            rblCompleta.Checked = False

            ' The "- " prefix is stripped before lblActivas.Text is passed to the service and
            ' added back afterwards; a numCuenta of 0 selects the basic option, any other value
            ' the complete one.
            lblActivas.Text = lblActivas.Text.Replace("-", "").Trim
            wsActivar.strPedido(txtPedido.Text.Trim, txtLicencia.Text, numCuenta, lblActivas.Text, Me.txtSerie.Text.Replace(".", ""))
            lblActivas.Text = "- " & lblActivas.Text
            If numCuenta = 0 Then
                rblBasica.Checked = True
            Else
                rblCompleta.Checked = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Hashes the UTF-8 bytes of the text with MD5 and returns 32 lowercase hex characters.
    ''' </summary>
    Public Function CalcularMD5(ByVal strValor As String) As String
        'create a new instance of the md5 crypto service 
        Dim md5 As New MD5CryptoServiceProvider
        'here we convert our plain text into byte array
        Dim plainByte() As Byte = System.Text.Encoding.UTF8.GetBytes(strValor)
        'compute hash
        Dim hashByte() As Byte
        Dim hash As String = ""

        'add each byte of the hashed data to the hash variable 
        hashByte = md5.ComputeHash(plainByte)

        md5.Clear()

        For i As Integer = 0 To hashByte.Length - 1
            ' Each byte is written as two hex digits, e.g. byte 10 gives "a", padded to "0a".
            hash &= hashByte(i).ToString("x").PadLeft(2, "0")
        Next
        Return hash

    End Function
  
    ''' <summary>
    ''' Depth-first search of HKLM under the given path. A key whose name contains the fixed tag
    ''' yields its "Inno Setup: App Path" value, or else its own name, as a path, and an existing
    ''' directory is returned. Every other subkey is searched recursively, because bolEncontrado is
    ''' never set. Exceptions end the search at that level.
    ''' </summary>
    Public Function strDameRutaInstalacion(ByVal strPartimosdeLocalMachine As String) As String
        Try

            ' Aquí lo buscamos en el Registro de WINDWOS: 
            Dim subKeyNames() As String = My.Computer.Registry.LocalMachine.OpenSubKey(strPartimosdeLocalMachine).GetSubKeyNames
            Dim bolEncontrado As Boolean = False
            For i As Integer = 0 To subKeyNames.Length - 1

                If subKeyNames(i).ToUpper.IndexOf("CYDELIO") <> -1 Then
                    If Not IsNothing(My.Computer.Registry.LocalMachine.OpenSubKey(strPartimosdeLocalMachine & "\" & subKeyNames(i)).GetValue("Inno Setup: App Path")) Then
                        subKeyNames(i) = My.Computer.Registry.LocalMachine.OpenSubKey(strPartimosdeLocalMachine & "\" & subKeyNames(i)).GetValue("Inno Setup: App Path")
                    End If
                    Dim di As New DirectoryInfo(subKeyNames(i))
                    If di.Exists Then
                        'Aquí ya sabemos donde está instalado:
                        Return di.FullName
                    End If
                End If

                If Not bolEncontrado Then
                    strDameRutaInstalacion = Me.strDameRutaInstalacion(strPartimosdeLocalMachine & "\" & subKeyNames(i))

                    If System.IO.Directory.Exists(strDameRutaInstalacion) Then
                        Return strDameRutaInstalacion
                    End If

                End If

            Next
        Catch ex As Exception
            'NO nos importa el error.
        End Try

    End Function

    ''' <summary>
    ''' Opens the help form modally, owned by this form.
    ''' </summary>
    Private Sub imgAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgAyuda.Click
        Dim frm As New frmAyuda
        frm.ShowDialog(Me)

    End Sub
End Class
