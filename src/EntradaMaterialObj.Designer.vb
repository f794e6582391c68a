<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntradaMaterialObj
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Almo_Destino = New System.Windows.Forms.TextBox
        Me.Modificar = New System.Windows.Forms.Button
        Me.Data = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Detalhe = New System.Windows.Forms.TextBox
        Me.Tipo = New System.Windows.Forms.TextBox
        Me.Item = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Almo_Destino
        '
        Me.Almo_Destino.Location = New System.Drawing.Point(689, 3)
        Me.Almo_Destino.Name = "Almo_Destino"
        Me.Almo_Destino.Size = New System.Drawing.Size(200, 20)
        Me.Almo_Destino.TabIndex = 6
        '
        'Modificar
        '
        Me.Modificar.Text = "Ver"
        Me.Modificar.UseVisualStyleBackColor = True
        Me.Modificar.Location = New System.Drawing.Point(643, 2)
        Me.Modificar.Name = "Modificar"
        Me.Modificar.Size = New System.Drawing.Size(40, 23)
        Me.Modificar.TabIndex = 5
        '
        'Data
        '
        Me.Data.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Data.Location = New System.Drawing.Point(557, 3)
        Me.Data.Name = "Data"
        Me.Data.Size = New System.Drawing.Size(80, 20)
        Me.Data.TabIndex = 4
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Text = "Validar"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Location = New System.Drawing.Point(493, 5)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(58, 17)
        Me.CheckBox1.TabIndex = 3
        '
        'Detalhe
        '
        Me.Detalhe.Location = New System.Drawing.Point(187, 3)
        Me.Detalhe.Name = "Detalhe"
        Me.Detalhe.Size = New System.Drawing.Size(300, 20)
        Me.Detalhe.TabIndex = 2
        '
        'Tipo
        '
        Me.Tipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Tipo.Location = New System.Drawing.Point(81, 3)
        Me.Tipo.Name = "Tipo"
        Me.Tipo.Size = New System.Drawing.Size(100, 20)
        Me.Tipo.TabIndex = 1
        '
        'Item
        '
        Me.Item.Location = New System.Drawing.Point(3, 3)
        Me.Item.Name = "Item"
        Me.Item.Size = New System.Drawing.Size(72, 20)
        Me.Item.TabIndex = 0
        '
        'EntradaMaterialObj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Almo_Destino)
        Me.Controls.Add(Me.Modificar)
        Me.Controls.Add(Me.Data)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Detalhe)
        Me.Controls.Add(Me.Tipo)
        Me.Controls.Add(Me.Item)
        Me.Name = "EntradaMaterialObj"
        Me.Size = New System.Drawing.Size(898, 31)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Almo_Destino As System.Windows.Forms.TextBox
    Friend WithEvents Modificar As System.Windows.Forms.Button
    Friend WithEvents Data As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Detalhe As System.Windows.Forms.TextBox
    Friend WithEvents Tipo As System.Windows.Forms.TextBox
    Friend WithEvents Item As System.Windows.Forms.TextBox

End Class
