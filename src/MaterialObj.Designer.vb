<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaterialObj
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
        Me.Und = New System.Windows.Forms.ComboBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Peso = New System.Windows.Forms.TextBox
        Me.Fornecedor = New System.Windows.Forms.ComboBox
        Me.Description = New System.Windows.Forms.TextBox
        Me.FCodigo = New System.Windows.Forms.TextBox
        Me.Codigo = New System.Windows.Forms.TextBox
        Me.Item = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Und
        '
        Me.Und.FormattingEnabled = True
        Me.Und.Items.AddRange(New Object() {"KG", "PC"})
        Me.Und.Location = New System.Drawing.Point(820, 3)
        Me.Und.Name = "Und"
        Me.Und.Size = New System.Drawing.Size(53, 21)
        Me.Und.TabIndex = 26
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(879, 5)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(58, 17)
        Me.CheckBox1.TabIndex = 24
        Me.CheckBox1.Text = "Validar"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Peso
        '
        Me.Peso.Location = New System.Drawing.Point(758, 4)
        Me.Peso.Name = "Peso"
        Me.Peso.Size = New System.Drawing.Size(56, 20)
        Me.Peso.TabIndex = 23
        Me.Peso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Fornecedor
        '
        Me.Fornecedor.FormattingEnabled = True
        Me.Fornecedor.Location = New System.Drawing.Point(597, 3)
        Me.Fornecedor.Name = "Fornecedor"
        Me.Fornecedor.Size = New System.Drawing.Size(155, 21)
        Me.Fornecedor.TabIndex = 22
        '
        'Description
        '
        Me.Description.Location = New System.Drawing.Point(323, 3)
        Me.Description.Name = "Description"
        Me.Description.Size = New System.Drawing.Size(268, 20)
        Me.Description.TabIndex = 21
        Me.Description.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FCodigo
        '
        Me.FCodigo.Location = New System.Drawing.Point(202, 3)
        Me.FCodigo.Name = "FCodigo"
        Me.FCodigo.Size = New System.Drawing.Size(115, 20)
        Me.FCodigo.TabIndex = 20
        Me.FCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Codigo
        '
        Me.Codigo.Location = New System.Drawing.Point(81, 3)
        Me.Codigo.Name = "Codigo"
        Me.Codigo.Size = New System.Drawing.Size(115, 20)
        Me.Codigo.TabIndex = 19
        Me.Codigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Item
        '
        Me.Item.Location = New System.Drawing.Point(3, 3)
        Me.Item.Name = "Item"
        Me.Item.Size = New System.Drawing.Size(72, 20)
        Me.Item.TabIndex = 18
        '
        'MaterialObj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Und)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Peso)
        Me.Controls.Add(Me.Fornecedor)
        Me.Controls.Add(Me.Description)
        Me.Controls.Add(Me.FCodigo)
        Me.Controls.Add(Me.Codigo)
        Me.Controls.Add(Me.Item)
        Me.Name = "MaterialObj"
        Me.Size = New System.Drawing.Size(948, 31)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Und As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Peso As System.Windows.Forms.TextBox
    Friend WithEvents Fornecedor As System.Windows.Forms.ComboBox
    Friend WithEvents Description As System.Windows.Forms.TextBox
    Friend WithEvents FCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Codigo As System.Windows.Forms.TextBox
    Friend WithEvents Item As System.Windows.Forms.TextBox

End Class
