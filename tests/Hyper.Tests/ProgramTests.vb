''' <summary>
''' These tests start Main against a test folder and check how default.bin and other base files are
''' loaded, saved and replaced. They also cover the view and window menus, the start screen and the
''' about box. A second Start on the same folder reads what the first one saved. Answer returns the
''' texts shown during an action, and its second argument answers a dialog.
''' </summary>
Public Class ProgramTests
    <Fact>
    Public Sub Start_ReadsDefaultBin_AndShowsTheStartScreen()
        Dim folder As String = NewFolder()
        Dim m As Hyper.Main = Start(folder)
        m.MasterControle.ControlUnidade.Add("KG")
        ' A base holding one unit is written where the next Start looks for it.
        m.MasterControle.SaveToFile(Path.Combine(folder, "default.bin"))

        ' Starting again reads that file and reports the load with a single message.
        Dim messages As List(Of String) = Answer(Sub() m = Start(folder))

        Assert.Equal({"Arquivo Base Carregado!"}, messages)
        Assert.Equal("KG", m.MasterControle.ControlUnidade.getElement(1).Description)
        ' The start screen, a HelpBox, opens as an MDI child of Main.
        Assert.Contains(m.MdiChildren, Function(f) TypeOf f Is Hyper.HelpBox)
    End Sub

    <Fact>
    Public Sub Start_WithABadBaseFile_SaysItWasNotLoaded()
        Dim folder As String = NewFolder()
        ' A file that does not hold a complete base makes the start report a failed load.
        File.WriteAllBytes(Path.Combine(folder, "default.bin"), {1, 0, 0, 0, 7})

        Dim messages As List(Of String) = Answer(Sub() Start(folder))

        Assert.Equal({"Ops. Arquivo Base não foi Carregado!"}, messages)
    End Sub

    ''' <summary>
    ''' Every register survives Salvar and a restart, with each lookup by ID intact.
    ''' </summary>
    <Fact>
    Public Sub Salvar_WritesDefaultBin_ThatTheNextStartReadsBack()
        Dim folder As String = NewFolder()
        Dim m As Hyper.Main = Start(folder)
        Seed(m.MasterControle)
        Answer(Sub()
                   ' One receipt of 3 lots, one pallet moved to Obra and one applied to Prensa, so
                   ' every register has records to save.
                   Receive(m, "50", "3")
                   Send(Sub() m.ToolStripButton2.PerformClick(), "Obra", "1")
                   Send(Sub() m.ToolStripButton5.PerformClick(), "Prensa", "1")
               End Sub)

        ' Salvar writes default.bin in the folder, since no other file was opened or saved as.
        m.SaveToolStripMenuItem.PerformClick()
        Answer(Sub() m = Start(folder))

        Dim mc As Hyper.MasterControl = m.MasterControle
        ' The material's unit, client code and supplier come back through the reloaded registers.
        Dim material As Hyper.MaterialClass = mc.ControlMaterial.getElement("Chapa")
        Assert.Equal({"KG", "C-100", "Sul Metais", "F-9"}, {material.Und, material.CodigoCliente, material.Fornecedor, material.CodigoFornecedor})
        Assert.Equal(2.5, material.Peso)
        ' Lot 1 moved to Obra; lot 2 was applied from Central and keeps that warehouse.
        Assert.Equal({"Obra", "Central", "Central"}, mc.ControlMaterial_Item.Lista.Select(Function(l) l.Almoxarifado))
        Assert.All(mc.ControlMaterial_Item.Lista, Sub(l) Assert.Equal("Chapa", l.Material))
        Assert.Equal({1, 2, 3}, mc.ControlEntradaMaterial.getElement(1).ListaID_Itens)
        Assert.Equal({"Central", "Obra"}, {mc.ControlMovimentMaterial.getElement(1).AlmoxarifadoOrigem, mc.ControlMovimentMaterial.getElement(1).AlmoxarifadoDestino})
        Dim aplicacao As Hyper.AplicClass = mc.ControlAplicMaterial.getElement(1)
        Assert.Equal({"Central", "Prensa"}, {aplicacao.AlmoxarifadoOrigem, aplicacao.EquipamentoDestino})
        Assert.Equal({2}, aplicacao.ListaID_Itens)
        ' The applied lot is still disabled after reload.
        Assert.False(mc.ControlMaterial_Item.getElement(2).Enable)

        File.Delete(Path.Combine(folder, "default.bin"))
        ' The toolbar Save button writes the file again after it was deleted.
        m.SaveToolStripButton.PerformClick()
        Assert.True(File.Exists(Path.Combine(folder, "default.bin")))
    End Sub

    <Fact>
    Public Sub SalvarComo_WritesTheChosenFile_WhichSalvarThenKeepsWriting()
        Dim folder As String = NewFolder()
        Dim m As Hyper.Main = Start(folder)
        Seed(m.MasterControle)
        Dim chosen As String = Path.Combine(folder, "estoque.bin")

        ' Salvar Como with estoque.bin makes that file the target of later saves.
        Answer(Sub() m.SaveAsToolStripMenuItem.PerformClick(), chosen)
        m.MasterControle.ControlUnidade.Add("PC")
        ' Salvar now rewrites estoque.bin, including the unit PC added after Salvar Como.
        m.SaveToolStripMenuItem.PerformClick()

        ' A separate MasterControl reads the chosen file back, independent of the open Main.
        Dim check As New Hyper.MasterControl
        Assert.True(check.ReadFromFile(chosen))
        Assert.Equal({"KG", "PC"}, check.ControlUnidade.Lista.Select(Function(u) u.Description))
        ' default.bin was never written, since every save went to the chosen file.
        Assert.False(File.Exists(Path.Combine(folder, "default.bin")))
    End Sub

    <Fact>
    Public Sub Abrir_ReadsTheChosenFile_AndCancelChangesNothing()
        Dim folder As String = NewFolder()
        Dim m As Hyper.Main = Start(folder)
        Seed(m.MasterControle)
        Dim chosen As String = Path.Combine(folder, "outro.bin")
        m.MasterControle.ControlMaterial_Item.Add("Chapa", 50, "Central", 1)
        ' A negative quantity is saved so the test can show that opening the file keeps it
        ' unchanged.
        m.MasterControle.ControlMaterial_Item.getElement(1).Quantidade = -50
        m.MasterControle.SaveToFile(chosen)
        ' A new Main on the same folder starts without the contents of outro.bin.
        m = Start(folder)

        ' Cancelling the open dialog loads nothing.
        Answer(Sub() m.OpenToolStripButton.PerformClick())
        Assert.Equal(0, m.MasterControle.ControlMaterial.Length)

        ' Beyond the first text, nothing was shown, so the chosen file loaded without a failure
        ' message.
        Assert.Empty(Answer(Sub() m.OpenToolStripMenuItem.PerformClick(), chosen).Skip(1))
        Assert.Equal("KG", m.MasterControle.ControlMaterial.getElement(1).Und)
        Assert.Equal(-50, m.MasterControle.ControlMaterial_Item.getElement(1).Quantidade)

        Dim text As String = Path.Combine(folder, "nota.txt")
        File.WriteAllText(text, "oi")
        ' A text file does not read as a base, so the failure message follows.
        Assert.Equal({"Ops. Arquivo Base não foi Carregado!"}, Answer(Sub() m.OpenToolStripMenuItem.PerformClick(), text).Skip(1))
    End Sub

    <Fact>
    Public Sub ExibirAndJanelas_ToggleBarsAndStartScreen_AndCloseAllWindows()
        Dim m As Hyper.Main = Start()
        ' Each of these menu items toggles its bar, so a second click shows it again.
        m.ToolBarToolStripMenuItem.PerformClick()
        m.StatusBarToolStripMenuItem.PerformClick()
        Assert.False(m.ToolStrip.Visible)
        Assert.False(m.StatusStrip.Visible)
        m.ToolBarToolStripMenuItem.PerformClick()
        Assert.True(m.ToolStrip.Visible)

        ' Tela Inicial alternates the start screen between hidden and shown.
        m.TelaInicialToolStripMenuItem.PerformClick()
        Assert.DoesNotContain(m.MdiChildren, Function(f) TypeOf f Is Hyper.HelpBox AndAlso f.Visible)
        m.TelaInicialToolStripMenuItem.PerformClick()
        Assert.Contains(m.MdiChildren, Function(f) TypeOf f Is Hyper.HelpBox AndAlso f.Visible)

        ' Fechar todas closes the start screen; Tela Inicial then makes it anew.
        m.UnidadeToolStripMenuItem.PerformClick()
        ' Fechar todas closes every child, the start screen included.
        m.CloseAllToolStripMenuItem.PerformClick()
        Assert.Empty(m.MdiChildren)
        m.TelaInicialToolStripMenuItem.PerformClick()
        Assert.Contains(m.MdiChildren, Function(f) TypeOf f Is Hyper.HelpBox AndAlso f.Visible)
        m.TelaInicialToolStripMenuItem.PerformClick()
        Assert.DoesNotContain(m.MdiChildren, Function(f) TypeOf f Is Hyper.HelpBox AndAlso f.Visible)

        m.UnidadeToolStripMenuItem.PerformClick()
        ' The layout commands run with one child open; the test only needs them to complete.
        m.CascadeToolStripMenuItem.PerformClick()
        m.TileVerticalToolStripMenuItem.PerformClick()
        m.TileHorizontalToolStripMenuItem.PerformClick()
        m.ArrangeIconsToolStripMenuItem.PerformClick()
        m.CloseAllToolStripMenuItem.PerformClick()
        Assert.Empty(m.MdiChildren)
        ' Sair closes and disposes the main form.
        m.ExitToolStripMenuItem.PerformClick()
        Assert.True(m.IsDisposed)
    End Sub

    <Fact>
    Public Sub StartScreen_ButtonsOpenTheOperationFormsAndTheStockSearch()
        Dim m As Hyper.Main = Start()
        Dim screen As Hyper.HelpBox = Last(Of Hyper.HelpBox)()
        ' Each start screen button opens its operation form, told apart by its title.
        screen.ToolStripButton2.PerformClick()
        Assert.Equal("Entrada de Materiais", Last(Of Hyper.EntradaForm)().Text)
        screen.ToolStripButton3.PerformClick()
        Assert.Equal("Movimentação de Materiais", Last(Of Hyper.MovForm)().Text)
        screen.ToolStripButton5.PerformClick()
        Assert.Equal("Aplicação de Materiais", Last(Of Hyper.MovForm)().Text)
        screen.ToolStripButton1.PerformClick()
        ' The stock search works on Main's own MasterControl.
        Assert.Same(m.MasterControle, Last(Of Hyper.SelectEstoque)().mControl)
    End Sub

    <Fact>
    Public Sub Sobre_OpensOverMain_AndOkClosesIt()
        Dim m As Hyper.Main = Start()
        ' The about box opens as a dialog, and the only text reported while it is open is Sobre.
        Dim seen As List(Of String) = Answer(Sub() m.AboutToolStripMenuItem.PerformClick())
        Assert.Equal({"Sobre"}, seen)
        Dim sobre As Hyper.Sobre = Global.Hyper.My.MyProject.Forms.Sobre
        ' Label1 begins with the application title.
        Assert.StartsWith("Hyper", sobre.Label1.Text)
        ' Once OK is pressed, the box is no longer visible.
        Assert.False(sobre.Visible)
    End Sub
End Class
