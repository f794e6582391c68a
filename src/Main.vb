''' <summary>
''' MDI parent window. It owns the single MasterControl, and every register form, report and save or
''' load action goes through that one instance.
''' </summary>
Public Class Main

    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewWindowToolStripMenuItem.Click, NewToolStripMenuItem.Click

    End Sub

    Private m_ChildFormNumber As Integer
    Private ChildForm As HelpBox

    ''' <summary>
    ''' Created once with the window and never replaced, so all child forms, SelectEstoque,
    ''' FiltrarForm and HelpFilter work on the same data that Save and SaveToFile write.
    ''' </summary>
    Dim mControle As New MasterControl

    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Read-only, so callers can reach the shared instance but cannot swap it out.
    ''' </summary>
    Public ReadOnly Property MasterControle() As MasterControl
        Get
            Return mControle
        End Get
    End Property

#Region "File Menu"

    Private Sub OpenFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click, OpenToolStripMenuItem.Click
        mControle.Open()

    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim SaveFileDialog As New SaveFileDialog
        SaveFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"

        If (SaveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            ' Save the current content of the form to the filename
            ' that the user selected
            Dim FileName As String = SaveFileDialog.FileName
            ' Runs only on OK, so cancelling saves nothing. The filter suggests .txt but does not
            ' enforce it.
            mControle.SaveToFile(FileName)
        End If

    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

#End Region

#Region "Edit Menu"
    Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
    End Sub

#End Region

#Region "View Menu"
    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' CheckOnClick is set in the designer, so Checked already holds the new state when Click
        ' fires.
        Me.ToolStrip.Visible = Me.ToolBarToolStripMenuItem.Checked
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        Me.StatusStrip.Visible = Me.StatusBarToolStripMenuItem.Checked
    End Sub
#End Region

#Region "Window Menu"

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

#End Region

#Region "Help Menu"
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Modal, so Main takes no input until the dialog closes.
        Sobre.ShowDialog()
    End Sub

#End Region

#Region "Loading SpreadSheets"

    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The start screen is shown before the base file is read, so it is on screen while the
        ' load messages appear.
        ChildForm = New HelpBox
        ' Set the Parent Form of the Child window.
        ChildForm.MdiParent = Me

        ' Display the new form.
        ChildForm.Show()

        ' The relative path is resolved against the current working directory. If the file is
        ' missing, the app starts with empty data and shows no message.
        If (System.IO.File.Exists("default.bin")) Then
            ' A False result only shows a message. Startup goes on with whatever the control
            ' holds.
            If (mControle.ReadFromFile("default.bin")) Then
                MsgBox("Arquivo Base Carregado!")
            Else
                MsgBox("Ops. Arquivo Base não foi Carregado!")
            End If
        End If

    End Sub


#End Region

    Private Sub CódigoClienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CódigoClienteToolStripMenuItem.Click
        Me.mControle.ControlCodigoCliente.AddGForm(Me)

    End Sub

    Private Sub UnidadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnidadeToolStripMenuItem.Click
        Me.mControle.ControlUnidade.AddGForm(Me)

    End Sub

    Private Sub FornecedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FornecedorToolStripMenuItem.Click
        Me.mControle.ControlFornecedor.AddGForm(Me)

    End Sub

    Private Sub AlmoxarifadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmoxarifadoToolStripMenuItem.Click
        Me.mControle.ControlAlmoxarifado.AddGForm(Me)
    End Sub

    Private Sub MaterialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaterialToolStripMenuItem.Click
        Me.mControle.ControlMaterial.AddGForm(Me)

    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Me.mControle.Save()
    End Sub

    Private Sub MateriaisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ' Same call as the File > Save item. The two must stay in step.
        Me.mControle.Save()
    End Sub

    Private Sub MaterialItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaterialItemToolStripMenuItem.Click
        Me.mControle.ControlMaterial_Item.AddGForm(Me)

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Toolbar buttons call AddForm, while the matching menu items call AddGForm on the same
        ' control.
        Me.mControle.ControlEntradaMaterial.AddForm(Me)

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.mControle.ControlMovimentMaterial.AddForm(Me)


    End Sub

    Private Sub MovimentaçãoDeMaterialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimentaçãoDeMaterialToolStripMenuItem.Click
        Me.mControle.ControlMovimentMaterial.AddGForm(Me)

    End Sub

    Private Sub EntradaDeMatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntradaDeMatToolStripMenuItem.Click
        Me.mControle.ControlEntradaMaterial.AddGForm(Me)

    End Sub

    Private Sub PrintPreviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
        ' No MdiParent is set, so the stock search opens as a separate window.
        Dim ss As New SelectEstoque
        ss.mControl = Me.mControle
        ss.Show()

    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Me.mControle.ControlAplicMaterial.AddForm(Me)

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Me.mControle.ControlTipoEquipamento.AddGForm(Me)

    End Sub

    Private Sub AplicaçãoDeMaterialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AplicaçãoDeMaterialToolStripMenuItem.Click
        Me.mControle.ControlAplicMaterial.AddGForm(Me)

    End Sub

    Private Sub TelaInicialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TelaInicialToolStripMenuItem.Click
        ' The designer sets no CheckOnClick on this item, so the handler has to keep the check
        ' mark in step with the start screen itself.
        If ChildForm.Visible = True Then
            ChildForm.Hide()
            Me.TelaInicialToolStripMenuItem.Checked = False
        Else
            ' If the user closed the start screen, or Close All closed it, the form is disposed
            ' and Show fails (Mono's Show may not, so a disposed form throws first). The catch
            ' then builds and attaches a fresh HelpBox.
            Try
                If ChildForm.IsDisposed Then Throw New ObjectDisposedException("HelpBox")
                ChildForm.Show()
            Catch ex As Exception
                ChildForm = New HelpBox
                ' Set the Parent Form of the Child window.
                ChildForm.MdiParent = Me

                ' Display the new form.
                ChildForm.Show()
            End Try

            Me.TelaInicialToolStripMenuItem.Checked = True
        End If

    End Sub

    Private Sub EntradaDeMaterialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntradaDeMaterialToolStripMenuItem.Click
        ' Opened modeless and without MdiParent, so it floats outside the MDI area.
        Dim p As New FiltrarForm
        p.mControl = Me.mControle
        p.Show()
    End Sub

    Private Sub AplicaçãoDeMaterialToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AplicaçãoDeMaterialToolStripMenuItem1.Click
        Dim p As New FiltrarForm
        p.mControl = Me.mControle
        ' True switches FiltrarForm to the usage report. Left unset, it reports stock entries.
        p.aplicType = True
        p.Show()
    End Sub

    Private Sub AplicarInventárioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub AplicarInventárioToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AplicarInventárioToolStripMenuItem1.Click
        Me.mControle.ControlAplicMaterial.AddForm_Inventario(Me)
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Same call as the Tools inventory item.
        Me.mControle.ControlAplicMaterial.AddForm_Inventario(Me)
    End Sub

    Private Sub MovimentaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimentaçãoToolStripMenuItem.Click

        Dim p As New HelpFilter(mControle)
        ' Exportar runs straight after construction, with nothing else from this window in
        ' between.
        p.Exportar()

    End Sub

End Class
