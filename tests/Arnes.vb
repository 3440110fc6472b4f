' The harness that the tests start in a process of its own, in the installation's folder: it runs the
' activator as My.Application does (its name, apActivador.Tests, reads in frmACtivador's Load as the
' activator's own) and does each action in its arguments as a user would, one after the other. It
' prints every message box and answers it with its first button, closes the help, and at the end
' prints what the form shows.
Module Arnes

    Private forma As Form
    Private ReadOnly vistos As New List(Of Form)

    <STAThread()>
    Sub Main(ByVal acciones As String())
        ' Mono's painting can fail while the activator's connecting thread changes its controls: the
        ' failure is printed, and the form goes on.
        AddHandler Application.ThreadException, Sub(origen, e) Console.WriteLine("Excepción: " & e.Exception.Message)
        Dim guion As New Thread(Sub() Seguir(acciones)) With {.IsBackground = True}
        guion.Start()
        GetType(apActivador.frmACtivador).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
    End Sub

    Private Sub Seguir(ByVal acciones As String())
        Do Until forma IsNot Nothing AndAlso forma.IsHandleCreated AndAlso forma.Visible
            Thread.Sleep(100)
            forma = Application.OpenForms("frmACtivador")
        Loop
        Calmar()
        For Each accion As String In acciones
            forma.BeginInvoke(Sub() Hacer(accion.Split("="c)))
            Calmar()
        Next
        forma.Invoke(Sub()
                         For Each dato As String In {"txtVersion.Text", "txtSerie.Text", "txtSerie.ReadOnly", "txtLicencia.Text", "lblActivas.Text", "rblCompleta.Checked", "rblBasica.Checked", "btnValidar.Text", "btnValidar.Enabled", "txtClaveDeActivacion.Text"}
                             Console.WriteLine(dato & "=" & CStr(CallByName(forma.Controls(dato.Split("."c)(0)), dato.Split("."c)(1), CallType.Get)))
                         Next
                         Console.WriteLine("Text=" & forma.Text)
                         forma.Close()
                     End Sub)
    End Sub

    ' "name=text" types the text into that box and leaves it; a name alone clicks that control.
    Private Sub Hacer(ByVal accion As String())
        Dim control As Control = forma.Controls(accion(0))
        If accion.Length > 1 Then
            control.Text = accion(1)
            control.Focus()
            forma.SelectNextControl(control, True, True, True, True)
        ElseIf TypeOf control Is Button Then
            CType(control, Button).PerformClick()
        ElseIf TypeOf control Is LinkLabel Then
            Llamar(control, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(CType(control, LinkLabel).Links(0)))
        Else
            Llamar(control, "OnClick", EventArgs.Empty)
        End If
    End Sub

    Private Sub Llamar(ByVal control As Control, ByVal metodo As String, ByVal e As EventArgs)
        control.GetType().GetMethod(metodo, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, New Object() {e})
    End Sub

    ' Waits until two seconds pass without a new dialog, answering each one that opens.
    Private Sub Calmar()
        Dim quieto As Integer = 0
        Do While quieto < 20
            Thread.Sleep(100)
            quieto += 1
            Dim abiertas As Form() = {}
            Try
                abiertas = Application.OpenForms.Cast(Of Form).ToArray
            Catch ex As InvalidOperationException
            End Try
            For Each f As Form In abiertas
                If f Is forma OrElse vistos.Contains(f) OrElse Not f.IsHandleCreated Then Continue For
                vistos.Add(f)
                quieto = 0
                If f.GetType().Name = "MessageBoxForm" Then
                    Console.WriteLine("MsgBox " & f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)))
                    f.BeginInvoke(Sub() f.Controls.OfType(Of Button).First.PerformClick())
                Else
                    Console.WriteLine(f.Name & ": " & f.Controls(0).Text)
                    f.BeginInvoke(Sub() f.Close())
                End If
            Next
        Loop
    End Sub
End Module
