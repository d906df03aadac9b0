<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCriarZIP = New System.Windows.Forms.Button()
        Me.btnExtrairZIP = New System.Windows.Forms.Button()
        Me.btnCriarZIPSenha = New System.Windows.Forms.Button()
        Me.btnExtrairZIPSenha = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnCriarZIP
        '
        Me.btnCriarZIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCriarZIP.Location = New System.Drawing.Point(76, 53)
        Me.btnCriarZIP.Name = "btnCriarZIP"
        Me.btnCriarZIP.Size = New System.Drawing.Size(309, 58)
        Me.btnCriarZIP.TabIndex = 0
        Me.btnCriarZIP.Text = "Criar ZIP"
        Me.btnCriarZIP.UseVisualStyleBackColor = True
        '
        'btnExtrairZIP
        '
        Me.btnExtrairZIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExtrairZIP.Location = New System.Drawing.Point(76, 128)
        Me.btnExtrairZIP.Name = "btnExtrairZIP"
        Me.btnExtrairZIP.Size = New System.Drawing.Size(309, 58)
        Me.btnExtrairZIP.TabIndex = 0
        Me.btnExtrairZIP.Text = "Extrair ZIP"
        Me.btnExtrairZIP.UseVisualStyleBackColor = True
        '
        'btnCriarZIPSenha
        '
        Me.btnCriarZIPSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCriarZIPSenha.Location = New System.Drawing.Point(76, 204)
        Me.btnCriarZIPSenha.Name = "btnCriarZIPSenha"
        Me.btnCriarZIPSenha.Size = New System.Drawing.Size(309, 58)
        Me.btnCriarZIPSenha.TabIndex = 0
        Me.btnCriarZIPSenha.Text = "Criar ZIP com SENHA"
        Me.btnCriarZIPSenha.UseVisualStyleBackColor = True
        '
        'btnExtrairZIPSenha
        '
        Me.btnExtrairZIPSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExtrairZIPSenha.Location = New System.Drawing.Point(76, 280)
        Me.btnExtrairZIPSenha.Name = "btnExtrairZIPSenha"
        Me.btnExtrairZIPSenha.Size = New System.Drawing.Size(309, 58)
        Me.btnExtrairZIPSenha.TabIndex = 0
        Me.btnExtrairZIPSenha.Text = "Extrair ZIP com SENHA"
        Me.btnExtrairZIPSenha.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(467, 431)
        Me.Controls.Add(Me.btnExtrairZIPSenha)
        Me.Controls.Add(Me.btnCriarZIPSenha)
        Me.Controls.Add(Me.btnExtrairZIP)
        Me.Controls.Add(Me.btnCriarZIP)
        Me.Name = "Form1"
        Me.Text = "Criando e Extraindo arquivos ZIP"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCriarZIP As System.Windows.Forms.Button
    Friend WithEvents btnExtrairZIP As System.Windows.Forms.Button
    Friend WithEvents btnCriarZIPSenha As System.Windows.Forms.Button
    Friend WithEvents btnExtrairZIPSenha As System.Windows.Forms.Button

End Class
