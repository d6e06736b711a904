<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.picImagem = New System.Windows.Forms.PictureBox()
        Me.btnGerarQRCode = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtUrl = New System.Windows.Forms.TextBox()
        Me.btrnSalvarQRCode = New System.Windows.Forms.Button()
        Me.btnLerQRCode = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.txtQrCode = New System.Windows.Forms.TextBox()
        Me.btnCarregarQRCode = New System.Windows.Forms.Button()
        CType(Me.picImagem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picImagem
        '
        Me.picImagem.BackColor = System.Drawing.Color.White
        Me.picImagem.Location = New System.Drawing.Point(32, 24)
        Me.picImagem.Name = "picImagem"
        Me.picImagem.Size = New System.Drawing.Size(231, 239)
        Me.picImagem.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picImagem.TabIndex = 0
        Me.picImagem.TabStop = False
        '
        'btnGerarQRCode
        '
        Me.btnGerarQRCode.BackColor = System.Drawing.Color.White
        Me.btnGerarQRCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGerarQRCode.Image = CType(resources.GetObject("btnGerarQRCode.Image"), System.Drawing.Image)
        Me.btnGerarQRCode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGerarQRCode.Location = New System.Drawing.Point(282, 230)
        Me.btnGerarQRCode.Name = "btnGerarQRCode"
        Me.btnGerarQRCode.Size = New System.Drawing.Size(188, 57)
        Me.btnGerarQRCode.TabIndex = 1
        Me.btnGerarQRCode.Text = "Gerar QRCode"
        Me.btnGerarQRCode.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(32, 276)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "URL"
        '
        'txtUrl
        '
        Me.txtUrl.Location = New System.Drawing.Point(68, 270)
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Size = New System.Drawing.Size(195, 20)
        Me.txtUrl.TabIndex = 3
        '
        'btrnSalvarQRCode
        '
        Me.btrnSalvarQRCode.BackColor = System.Drawing.Color.White
        Me.btrnSalvarQRCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btrnSalvarQRCode.Image = CType(resources.GetObject("btrnSalvarQRCode.Image"), System.Drawing.Image)
        Me.btrnSalvarQRCode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btrnSalvarQRCode.Location = New System.Drawing.Point(282, 173)
        Me.btrnSalvarQRCode.Name = "btrnSalvarQRCode"
        Me.btrnSalvarQRCode.Size = New System.Drawing.Size(188, 55)
        Me.btrnSalvarQRCode.TabIndex = 1
        Me.btrnSalvarQRCode.Text = "Salvar QRCode"
        Me.btrnSalvarQRCode.UseVisualStyleBackColor = False
        '
        'btnLerQRCode
        '
        Me.btnLerQRCode.BackColor = System.Drawing.Color.White
        Me.btnLerQRCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLerQRCode.Image = CType(resources.GetObject("btnLerQRCode.Image"), System.Drawing.Image)
        Me.btnLerQRCode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLerQRCode.Location = New System.Drawing.Point(282, 67)
        Me.btnLerQRCode.Name = "btnLerQRCode"
        Me.btnLerQRCode.Size = New System.Drawing.Size(188, 51)
        Me.btnLerQRCode.TabIndex = 1
        Me.btnLerQRCode.Text = "Ler QRCode"
        Me.btnLerQRCode.UseVisualStyleBackColor = False
        '
        'btnSair
        '
        Me.btnSair.BackColor = System.Drawing.Color.White
        Me.btnSair.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.Image = CType(resources.GetObject("btnSair.Image"), System.Drawing.Image)
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(282, 24)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(188, 41)
        Me.btnSair.TabIndex = 1
        Me.btnSair.Text = "Sair"
        Me.btnSair.UseVisualStyleBackColor = False
        '
        'txtQrCode
        '
        Me.txtQrCode.Location = New System.Drawing.Point(486, 110)
        Me.txtQrCode.Multiline = True
        Me.txtQrCode.Name = "txtQrCode"
        Me.txtQrCode.Size = New System.Drawing.Size(176, 176)
        Me.txtQrCode.TabIndex = 4
        '
        'btnCarregarQRCode
        '
        Me.btnCarregarQRCode.BackColor = System.Drawing.Color.White
        Me.btnCarregarQRCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCarregarQRCode.Image = CType(resources.GetObject("btnCarregarQRCode.Image"), System.Drawing.Image)
        Me.btnCarregarQRCode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCarregarQRCode.Location = New System.Drawing.Point(282, 120)
        Me.btnCarregarQRCode.Name = "btnCarregarQRCode"
        Me.btnCarregarQRCode.Size = New System.Drawing.Size(188, 51)
        Me.btnCarregarQRCode.TabIndex = 1
        Me.btnCarregarQRCode.Text = "Carregar QRCode"
        Me.btnCarregarQRCode.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(676, 314)
        Me.Controls.Add(Me.txtQrCode)
        Me.Controls.Add(Me.txtUrl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnCarregarQRCode)
        Me.Controls.Add(Me.btnLerQRCode)
        Me.Controls.Add(Me.btrnSalvarQRCode)
        Me.Controls.Add(Me.btnGerarQRCode)
        Me.Controls.Add(Me.picImagem)
        Me.Name = "Form1"
        Me.Text = "Gerenciando QRCode"
        CType(Me.picImagem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picImagem As System.Windows.Forms.PictureBox
    Friend WithEvents btnGerarQRCode As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtUrl As System.Windows.Forms.TextBox
    Friend WithEvents btrnSalvarQRCode As System.Windows.Forms.Button
    Friend WithEvents btnLerQRCode As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents txtQrCode As System.Windows.Forms.TextBox
    Friend WithEvents btnCarregarQRCode As System.Windows.Forms.Button

End Class
