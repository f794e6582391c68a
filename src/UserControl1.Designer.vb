<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl1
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
        Me.multiploEmbalagem = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.qtdPalhetes = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Unidade = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'multiploEmbalagem
        '
        Me.multiploEmbalagem.Location = New System.Drawing.Point(0, 2)
        Me.multiploEmbalagem.Name = "multiploEmbalagem"
        Me.multiploEmbalagem.Size = New System.Drawing.Size(100, 20)
        Me.multiploEmbalagem.TabIndex = 0
        Me.multiploEmbalagem.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(104, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 13)
        Me.Label1.Text = "x"
        '
        'qtdPalhetes
        '
        Me.qtdPalhetes.FormattingEnabled = True
        Me.qtdPalhetes.Location = New System.Drawing.Point(120, 1)
        Me.qtdPalhetes.Name = "qtdPalhetes"
        Me.qtdPalhetes.Size = New System.Drawing.Size(80, 21)
        Me.qtdPalhetes.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(204, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.Text = "="
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(220, 2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.TabStop = False
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Unidade
        '
        Me.Unidade.AutoSize = True
        Me.Unidade.Location = New System.Drawing.Point(326, 5)
        Me.Unidade.Name = "Unidade"
        Me.Unidade.Size = New System.Drawing.Size(0, 13)
        '
        'UserControl1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Unidade)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.qtdPalhetes)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.multiploEmbalagem)
        Me.Name = "UserControl1"
        Me.Size = New System.Drawing.Size(430, 25)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents multiploEmbalagem As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qtdPalhetes As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Unidade As System.Windows.Forms.Label

End Class
