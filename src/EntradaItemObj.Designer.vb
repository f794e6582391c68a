<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntradaItemObj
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EntradaItemObj))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.CodText = New System.Windows.Forms.ToolStripLabel
        Me.MatDescription = New System.Windows.Forms.ToolStripComboBox
        Me.AddBt2 = New System.Windows.Forms.ToolStripButton
        Me.btAtualizar = New System.Windows.Forms.ToolStripButton
        Me.UndText = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Total_Label = New System.Windows.Forms.ToolStripLabel
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Location = New System.Drawing.Point(85, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(805, 35)
        Me.Panel1.TabIndex = 2
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CodText, Me.MatDescription, Me.AddBt2, Me.btAtualizar, Me.UndText, Me.ToolStripSeparator1, Me.Total_Label})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(893, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'CodText
        '
        Me.CodText.AutoSize = False
        Me.CodText.Name = "CodText"
        Me.CodText.Size = New System.Drawing.Size(80, 22)
        '
        'MatDescription
        '
        Me.MatDescription.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.MatDescription.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MatDescription.Name = "MatDescription"
        Me.MatDescription.Size = New System.Drawing.Size(500, 25)
        '
        'AddBt2
        '
        Me.AddBt2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AddBt2.Enabled = False
        Me.AddBt2.Image = CType(resources.GetObject("AddBt2.Image"), System.Drawing.Image)
        Me.AddBt2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddBt2.Name = "AddBt2"
        Me.AddBt2.Size = New System.Drawing.Size(23, 22)
        Me.AddBt2.Text = "Adicionar Item"
        '
        'btAtualizar
        '
        Me.btAtualizar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btAtualizar.Image = CType(resources.GetObject("btAtualizar.Image"), System.Drawing.Image)
        Me.btAtualizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAtualizar.Name = "btAtualizar"
        Me.btAtualizar.Size = New System.Drawing.Size(23, 22)
        Me.btAtualizar.Text = "ToolStripButton1"
        Me.btAtualizar.ToolTipText = "Atualizar"
        '
        'UndText
        '
        Me.UndText.AutoSize = False
        Me.UndText.Name = "UndText"
        Me.UndText.Size = New System.Drawing.Size(100, 22)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'Total_Label
        '
        Me.Total_Label.AutoSize = False
        Me.Total_Label.Name = "Total_Label"
        Me.Total_Label.Size = New System.Drawing.Size(60, 22)
        Me.Total_Label.Text = "0"
        '
        'EntradaItemObj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "EntradaItemObj"
        Me.Size = New System.Drawing.Size(893, 66)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents MatDescription As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents CodText As System.Windows.Forms.ToolStripLabel
    Friend WithEvents AddBt2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btAtualizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents UndText As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Total_Label As System.Windows.Forms.ToolStripLabel

End Class
