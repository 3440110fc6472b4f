<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmACtivador
    Inherits System.Windows.Forms.Form

    'Form redefine a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmACtivador))
        Me.lblLicencia = New System.Windows.Forms.Label
        Me.txtLicencia = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSerie = New System.Windows.Forms.MaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtClaveDeActivacion = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lnkCydelio = New System.Windows.Forms.LinkLabel
        Me.lnkMail = New System.Windows.Forms.LinkLabel
        Me.lblVersion = New System.Windows.Forms.Label
        Me.txtVersion = New System.Windows.Forms.TextBox
        Me.rblCompleta = New System.Windows.Forms.RadioButton
        Me.rblBasica = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPedido = New System.Windows.Forms.TextBox
        Me.lblActivas = New System.Windows.Forms.Label
        Me.btnValidar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.imgAyuda = New System.Windows.Forms.PictureBox
        Me.imgMembrete = New System.Windows.Forms.PictureBox
        CType(Me.imgAyuda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMembrete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLicencia
        '
        Me.lblLicencia.AutoSize = True
        Me.lblLicencia.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicencia.Location = New System.Drawing.Point(13, 138)
        Me.lblLicencia.Name = "lblLicencia"
        Me.lblLicencia.Size = New System.Drawing.Size(152, 18)
        Me.lblLicencia.TabIndex = 0
        Me.lblLicencia.Text = "Número de licencia: "
        '
        'txtLicencia
        '
        Me.txtLicencia.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicencia.Location = New System.Drawing.Point(175, 132)
        Me.txtLicencia.Name = "txtLicencia"
        Me.txtLicencia.ReadOnly = True
        Me.txtLicencia.Size = New System.Drawing.Size(148, 30)
        Me.txtLicencia.TabIndex = 1
        Me.txtLicencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 173)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Nº de serie: "
        '
        'txtSerie
        '
        Me.txtSerie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSerie.Font = New System.Drawing.Font("Consolas", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerie.Location = New System.Drawing.Point(175, 168)
        Me.txtSerie.Mask = "000-000-000-000-000"
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.ReadOnly = True
        Me.txtSerie.Size = New System.Drawing.Size(358, 29)
        Me.txtSerie.TabIndex = 3
        Me.txtSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 209)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(151, 18)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Clave de activación:"
        '
        'txtClaveDeActivacion
        '
        Me.txtClaveDeActivacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtClaveDeActivacion.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClaveDeActivacion.Location = New System.Drawing.Point(175, 203)
        Me.txtClaveDeActivacion.Name = "txtClaveDeActivacion"
        Me.txtClaveDeActivacion.ReadOnly = True
        Me.txtClaveDeActivacion.Size = New System.Drawing.Size(358, 30)
        Me.txtClaveDeActivacion.TabIndex = 7
        Me.txtClaveDeActivacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(370, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(163, 18)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Teléfono : 900 000 000"
        '
        'lnkCydelio
        '
        Me.lnkCydelio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkCydelio.AutoSize = True
        Me.lnkCydelio.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCydelio.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkCydelio.Location = New System.Drawing.Point(370, 44)
        Me.lnkCydelio.Name = "lnkCydelio"
        Me.lnkCydelio.Size = New System.Drawing.Size(164, 18)
        Me.lnkCydelio.TabIndex = 10
        Me.lnkCydelio.TabStop = True
        Me.lnkCydelio.Text = "http://www.activacion.example"
        '
        'lnkMail
        '
        Me.lnkMail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkMail.AutoSize = True
        Me.lnkMail.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMail.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMail.Location = New System.Drawing.Point(370, 26)
        Me.lnkMail.Name = "lnkMail"
        Me.lnkMail.Size = New System.Drawing.Size(160, 18)
        Me.lnkMail.TabIndex = 11
        Me.lnkMail.TabStop = True
        Me.lnkMail.Text = "info@soporte.example"
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(360, 138)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(65, 18)
        Me.lblVersion.TabIndex = 12
        Me.lblVersion.Text = "Versión:"
        '
        'txtVersion
        '
        Me.txtVersion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVersion.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVersion.Location = New System.Drawing.Point(436, 132)
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.ReadOnly = True
        Me.txtVersion.Size = New System.Drawing.Size(97, 30)
        Me.txtVersion.TabIndex = 13
        Me.txtVersion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rblCompleta
        '
        Me.rblCompleta.AutoSize = True
        Me.rblCompleta.Enabled = False
        Me.rblCompleta.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rblCompleta.Location = New System.Drawing.Point(175, 239)
        Me.rblCompleta.Name = "rblCompleta"
        Me.rblCompleta.Size = New System.Drawing.Size(157, 21)
        Me.rblCompleta.TabIndex = 14
        Me.rblCompleta.Text = "Versión COMPLETA"
        Me.rblCompleta.UseVisualStyleBackColor = True
        '
        'rblBasica
        '
        Me.rblBasica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rblBasica.AutoSize = True
        Me.rblBasica.Enabled = False
        Me.rblBasica.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rblBasica.Location = New System.Drawing.Point(403, 239)
        Me.rblBasica.Name = "rblBasica"
        Me.rblBasica.Size = New System.Drawing.Size(130, 21)
        Me.rblBasica.TabIndex = 15
        Me.rblBasica.Text = "Versión BÁSICA"
        Me.rblBasica.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(254, 18)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Introduzca su número de PEDIDO: "
        '
        'txtPedido
        '
        Me.txtPedido.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPedido.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedido.Location = New System.Drawing.Point(273, 96)
        Me.txtPedido.Name = "txtPedido"
        Me.txtPedido.Size = New System.Drawing.Size(260, 30)
        Me.txtPedido.TabIndex = 0
        Me.txtPedido.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblActivas
        '
        Me.lblActivas.BackColor = System.Drawing.Color.Transparent
        Me.lblActivas.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivas.Location = New System.Drawing.Point(324, 138)
        Me.lblActivas.Name = "lblActivas"
        Me.lblActivas.Size = New System.Drawing.Size(35, 18)
        Me.lblActivas.TabIndex = 17
        Me.lblActivas.Text = "- 0"
        '
        'btnValidar
        '
        Me.btnValidar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnValidar.Enabled = False
        Me.btnValidar.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValidar.Image = My.Resources.Resources.checkmark21
        Me.btnValidar.Location = New System.Drawing.Point(147, 278)
        Me.btnValidar.Name = "btnValidar"
        Me.btnValidar.Size = New System.Drawing.Size(386, 30)
        Me.btnValidar.TabIndex = 0
        Me.btnValidar.Text = "Comprobando su conexión a INERNET, espere"
        Me.btnValidar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnValidar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = My.Resources.Resources.cross
        Me.btnCancelar.Location = New System.Drawing.Point(16, 278)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(125, 30)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "CANCELAR"
        Me.btnCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'imgAyuda
        '
        Me.imgAyuda.Image = My.Resources.Resources.help
        Me.imgAyuda.Location = New System.Drawing.Point(512, 102)
        Me.imgAyuda.Name = "imgAyuda"
        Me.imgAyuda.Size = New System.Drawing.Size(18, 18)
        Me.imgAyuda.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgAyuda.TabIndex = 18
        Me.imgAyuda.TabStop = False
        '
        'imgMembrete
        '
        Me.imgMembrete.Image = My.Resources.Resources.Logo_S
        Me.imgMembrete.Location = New System.Drawing.Point(16, 8)
        Me.imgMembrete.Name = "imgMembrete"
        Me.imgMembrete.Size = New System.Drawing.Size(179, 74)
        Me.imgMembrete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgMembrete.TabIndex = 8
        Me.imgMembrete.TabStop = False
        '
        'frmACtivador
        '
        Me.AcceptButton = Me.btnValidar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(546, 320)
        Me.Controls.Add(Me.imgAyuda)
        Me.Controls.Add(Me.txtPedido)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.rblBasica)
        Me.Controls.Add(Me.rblCompleta)
        Me.Controls.Add(Me.txtVersion)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lnkMail)
        Me.Controls.Add(Me.lnkCydelio)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.imgMembrete)
        Me.Controls.Add(Me.txtClaveDeActivacion)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnValidar)
        Me.Controls.Add(Me.txtSerie)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtLicencia)
        Me.Controls.Add(Me.lblLicencia)
        Me.Controls.Add(Me.lblActivas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmACtivador"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Activador de licencias"
        CType(Me.imgAyuda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMembrete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLicencia As System.Windows.Forms.Label
    Friend WithEvents txtLicencia As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSerie As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnValidar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtClaveDeActivacion As System.Windows.Forms.TextBox
    Friend WithEvents imgMembrete As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lnkCydelio As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkMail As System.Windows.Forms.LinkLabel
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents txtVersion As System.Windows.Forms.TextBox
    Friend WithEvents rblCompleta As System.Windows.Forms.RadioButton
    Friend WithEvents rblBasica As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPedido As System.Windows.Forms.TextBox
    Friend WithEvents lblActivas As System.Windows.Forms.Label
    Friend WithEvents imgAyuda As System.Windows.Forms.PictureBox
End Class
