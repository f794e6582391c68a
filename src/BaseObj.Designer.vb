<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseObj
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
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Description = New System.Windows.Forms.TextBox
        Me.Item = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Text = "Validar"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Location = New System.Drawing.Point(387, 5)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(58, 17)
        Me.CheckBox1.TabIndex = 2
        '
        'Description
        '
        Me.Description.Location = New System.Drawing.Point(81, 3)
        Me.Description.Name = "Description"
        Me.Description.Size = New System.Drawing.Size(300, 20)
        Me.Description.TabIndex = 1
        '
        'Item
        '
        Me.Item.Location = New System.Drawing.Point(3, 3)
        Me.Item.Name = "Item"
        Me.Item.Size = New System.Drawing.Size(72, 20)
        Me.Item.TabIndex = 0
        '
        'BaseObj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Description)
        Me.Controls.Add(Me.Item)
        Me.Name = "BaseObj"
        Me.Size = New System.Drawing.Size(452, 31)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Description As System.Windows.Forms.TextBox
    Friend WithEvents Item As System.Windows.Forms.TextBox

End Class
