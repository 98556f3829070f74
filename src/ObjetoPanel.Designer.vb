<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ObjetoPanel
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.picImagen = New System.Windows.Forms.PictureBox()
        Me.lblTexto = New System.Windows.Forms.Label()
        Me.cmdBoton = New System.Windows.Forms.Button()
        CType(Me.picImagen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picImagen
        '
        Me.picImagen.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picImagen.Location = New System.Drawing.Point(8, 12)
        Me.picImagen.Name = "picImagen"
        Me.picImagen.Size = New System.Drawing.Size(16, 20)
        Me.picImagen.TabIndex = 0
        Me.picImagen.TabStop = False
        Me.picImagen.Tag = Global.Microsoft.VisualBasic.ChrW(0)
        '
        'lblTexto
        '
        Me.lblTexto.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblTexto.Location = New System.Drawing.Point(36, 40)
        Me.lblTexto.Name = "lblTexto"
        Me.lblTexto.Size = New System.Drawing.Size(44, 48)
        Me.lblTexto.TabIndex = 1
        Me.lblTexto.Tag = Global.Microsoft.VisualBasic.ChrW(0)
        '
        'cmdBoton
        '
        Me.cmdBoton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdBoton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBoton.Location = New System.Drawing.Point(64, 68)
        Me.cmdBoton.Name = "cmdBoton"
        Me.cmdBoton.Size = New System.Drawing.Size(72, 76)
        Me.cmdBoton.TabIndex = 2
        Me.cmdBoton.Tag = Global.Microsoft.VisualBasic.ChrW(0)
        Me.cmdBoton.UseVisualStyleBackColor = True
        '
        'ObjetoPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdBoton)
        Me.Controls.Add(Me.lblTexto)
        Me.Controls.Add(Me.picImagen)
        Me.Name = "ObjetoPanel"
        CType(Me.picImagen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents picImagen As PictureBox
    Friend WithEvents cmdBoton As Button
    Friend WithEvents lblTexto As Label
End Class
