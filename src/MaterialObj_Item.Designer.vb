<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaterialObj_Item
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
        Me.components = New System.ComponentModel.Container()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Qtd = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MovBt = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerMovBt = New System.Windows.Forms.ToolStripMenuItem()
        Me.FCodigo = New System.Windows.Forms.TextBox()
        Me.Codigo = New System.Windows.Forms.TextBox()
        Me.Item = New System.Windows.Forms.TextBox()
        Me.Und = New System.Windows.Forms.TextBox()
        Me.Fornecedor = New System.Windows.Forms.TextBox()
        Me.Description = New System.Windows.Forms.ComboBox()
        Me.Almo = New System.Windows.Forms.ComboBox()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(1100, 6)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(58, 17)
        Me.CheckBox1.TabIndex = 33
        Me.CheckBox1.Text = "Validar"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Qtd
        '
        Me.Qtd.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Qtd.Location = New System.Drawing.Point(761, 4)
        Me.Qtd.Name = "Qtd"
        Me.Qtd.Size = New System.Drawing.Size(56, 20)
        Me.Qtd.TabIndex = 32
        Me.Qtd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MovBt, Me.VerMovBt})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(205, 70)
        '
        'MovBt
        '
        Me.MovBt.Name = "MovBt"
        Me.MovBt.Size = New System.Drawing.Size(204, 22)
        Me.MovBt.Text = "Movimentar Material"
        '
        'VerMovBt
        '
        Me.VerMovBt.Name = "VerMovBt"
        Me.VerMovBt.Size = New System.Drawing.Size(204, 22)
        Me.VerMovBt.Text = "Verificar Movimentações"
        '
        'FCodigo
        '
        Me.FCodigo.Location = New System.Drawing.Point(205, 3)
        Me.FCodigo.Name = "FCodigo"
        Me.FCodigo.Size = New System.Drawing.Size(115, 20)
        Me.FCodigo.TabIndex = 29
        Me.FCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Codigo
        '
        Me.Codigo.Location = New System.Drawing.Point(84, 3)
        Me.Codigo.Name = "Codigo"
        Me.Codigo.Size = New System.Drawing.Size(115, 20)
        Me.Codigo.TabIndex = 28
        Me.Codigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Item
        '
        Me.Item.Location = New System.Drawing.Point(6, 3)
        Me.Item.Name = "Item"
        Me.Item.Size = New System.Drawing.Size(72, 20)
        Me.Item.TabIndex = 27
        '
        'Und
        '
        Me.Und.Location = New System.Drawing.Point(820, 4)
        Me.Und.Name = "Und"
        Me.Und.Size = New System.Drawing.Size(56, 20)
        Me.Und.TabIndex = 34
        Me.Und.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Fornecedor
        '
        Me.Fornecedor.Location = New System.Drawing.Point(600, 3)
        Me.Fornecedor.Name = "Fornecedor"
        Me.Fornecedor.Size = New System.Drawing.Size(155, 20)
        Me.Fornecedor.TabIndex = 35
        Me.Fornecedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Description
        '
        Me.Description.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Description.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Description.FormattingEnabled = True
        Me.Description.Location = New System.Drawing.Point(326, 3)
        Me.Description.Name = "Description"
        Me.Description.Size = New System.Drawing.Size(268, 21)
        Me.Description.TabIndex = 36
        '
        'Almo
        '
        Me.Almo.FormattingEnabled = True
        Me.Almo.Location = New System.Drawing.Point(882, 4)
        Me.Almo.Name = "Almo"
        Me.Almo.Size = New System.Drawing.Size(212, 21)
        Me.Almo.TabIndex = 37
        '
        'MaterialObj_Item
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.Almo)
        Me.Controls.Add(Me.Und)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Qtd)
        Me.Controls.Add(Me.Fornecedor)
        Me.Controls.Add(Me.Description)
        Me.Controls.Add(Me.FCodigo)
        Me.Controls.Add(Me.Codigo)
        Me.Controls.Add(Me.Item)
        Me.Name = "MaterialObj_Item"
        Me.Size = New System.Drawing.Size(1168, 30)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Qtd As System.Windows.Forms.TextBox
    Friend WithEvents FCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Codigo As System.Windows.Forms.TextBox
    Friend WithEvents Item As System.Windows.Forms.TextBox
    Friend WithEvents Und As System.Windows.Forms.TextBox
    Friend WithEvents Fornecedor As System.Windows.Forms.TextBox
    Friend WithEvents Description As System.Windows.Forms.ComboBox
    Friend WithEvents Almo As System.Windows.Forms.ComboBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MovBt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerMovBt As System.Windows.Forms.ToolStripMenuItem

End Class
