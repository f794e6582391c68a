''' <summary>
''' These tests exercise the register windows for the simple lists, materials and the receipt, move,
''' application and lot lists. They cover adding rows, validation, saving, export, import, and
''' opening records read-only. A row is committed by ticking its CheckBox1, which also locks the
''' description. Unticking a row before a save removes a simple record or deactivates a material.
''' Records flattens a register into ID:Description strings so whole lists can be compared at once.
''' </summary>
Public Class RegisterTests
    ''' <summary>
    ''' Adds a row at the end of the panel, sets its text and ticks it so the next save takes it;
    ''' the row is returned for later edits.
    ''' </summary>
    Private Function AddRow(ByVal g As Hyper.GForm, ByVal description As String) As Hyper.BaseObj
        g.btAdd.PerformClick()
        Dim row As Hyper.BaseObj = g.Panel1.Controls(g.Panel1.Controls.Count - 1)
        row.Description.Text = description
        row.CheckBox1.Checked = True
        Return row
    End Function

    ''' <summary>
    ''' Keeps list order, so the IDs show the order in which records were created.
    ''' </summary>
    Private Function Records(ByVal list As Hyper.BaseClassControl) As String()
        Return list.Lista.Select(Function(r) r.ID & ":" & r.Description).ToArray()
    End Function

    <Fact>
    Public Sub SimpleList_AddsRenamesAndRemoves_ThroughItsWindow()
        Dim m As Hyper.Main = Start()
        ' The Unidade menu opens the register window titled with the register's name.
        m.UnidadeToolStripMenuItem.PerformClick()
        Dim g As Hyper.GForm = Last(Of Hyper.GForm)()
        Assert.Equal("Unidade", g.Text)
        AddRow(g, "KG")
        AddRow(g, "PC")
        Assert.Empty(Answer(Sub() g.btSave.PerformClick()))
        ' New rows receive IDs 1 and 2 in panel order.
        Assert.Equal({"1:KG", "2:PC"}, Records(m.MasterControle.ControlUnidade))

        Dim kg As Hyper.BaseObj = g.Panel1.Controls(0)
        ' Unticking unlocks the description for editing, and ticking again locks it with the new
        ' text.
        kg.CheckBox1.Checked = False
        kg.Description.Text = "KGS"
        kg.CheckBox1.Checked = True
        ' Leaving PC unticked removes it at the next save.
        CType(g.Panel1.Controls(1), Hyper.BaseObj).CheckBox1.Checked = False
        Answer(Sub() g.btSave.PerformClick())
        Assert.Equal({"1:KGS"}, Records(m.MasterControle.ControlUnidade))

        ' The removed highest ID is handed out again; Recarregar drops a row never saved.
        AddRow(g, "CX")
        Answer(Sub() g.btSave.PerformClick())
        Assert.Equal({"1:KGS", "2:CX"}, Records(m.MasterControle.ControlUnidade))
        ' Recarregar rebuilds the rows from the register, so the unsaved new row disappears and
        ' only IDs 1 and 2 remain.
        g.btAdd.PerformClick()
        g.btReload.PerformClick()
        Assert.Equal({"1", "2"}, g.Panel1.Controls.Cast(Of Hyper.BaseObj)().Select(Function(r) r.Item.Text))
    End Sub

    <Fact>
    Public Sub SimpleList_Validar_RefusesDuplicateAndEmptyDescriptions()
        Dim m As Hyper.Main = Start()
        m.AlmoxarifadoToolStripMenuItem.PerformClick()
        Dim g As Hyper.GForm = Last(Of Hyper.GForm)()
        AddRow(g, "Central")
        AddRow(g, "Obra")
        AddRow(g, "Obra")
        ' A duplicate among the new rows is reported by name.
        Assert.Contains("Já existe um item com essa descrição: [Obra]", Answer(Sub() g.btSave.PerformClick()).Single())

        Dim obra As Hyper.BaseObj = g.Panel1.Controls(1)
        obra.CheckBox1.Checked = False
        ' Renaming a stored row onto the description of another stored row is refused.
        obra.Description.Text = "Central"
        obra.CheckBox1.Checked = True
        Assert.Contains("não pode ser alterado para Central pois já existe", Answer(Sub() g.btSave.PerformClick()).Single())

        g.btReload.PerformClick()
        ' A row with an empty description is refused.
        AddRow(g, "")
        Assert.Contains("não pode ser nulo", Answer(Sub() g.btSave.PerformClick()).Single())
        Assert.Equal({"1:Central", "2:Obra"}, Records(m.MasterControle.ControlAlmoxarifado))
    End Sub

    <Fact>
    Public Sub SimpleList_ExportsIdAndName_AndImportsNamesAsNewRows()
        Dim m As Hyper.Main = Start()
        ' The client code register is used here as the export source.
        m.CódigoClienteToolStripMenuItem.PerformClick()
        Dim g As Hyper.GForm = Last(Of Hyper.GForm)()
        AddRow(g, "C-100")
        AddRow(g, "C-200")
        Answer(Sub() g.btSave.PerformClick())
        Dim fileName As String = Path.Combine(NewFolder(), "codigos.txt")
        ' The file starts with other lines, so the assertion below proves that the export replaces
        ' them.
        File.WriteAllLines(fileName, {"9;Antigo;", "8;Velho;"})

        Assert.Contains("Exportado!", Answer(Sub() g.btExportar.PerformClick(), fileName))
        ' Each record is written as ID;Description; with a trailing separator.
        Assert.Equal({"1;C-100;", "2;C-200;"}, File.ReadAllLines(fileName))

        ' ToolStripMenuItem1 opens the equipment type register, which receives the imports.
        m.ToolStripMenuItem1.PerformClick()
        Dim equipamentos As Hyper.GForm = Last(Of Hyper.GForm)()
        Answer(Sub() equipamentos.btImportar.PerformClick(), fileName)
        ' A UTF-8 file without a byte order mark, as most editors write it.
        File.WriteAllLines(fileName, {"7;Prensa Hidráulica+;"})
        Answer(Sub() equipamentos.btImportar.PerformClick(), fileName)
        Answer(Sub() equipamentos.btSave.PerformClick())
        ' The file's IDs are ignored: imported names get new IDs 1 to 3 in import order. The
        ' accented name survives the UTF-8 file.
        Assert.Equal({"1:C-100", "2:C-200", "3:Prensa Hidráulica+"}, Records(m.MasterControle.ControlTipoEquipamento))
    End Sub

    ''' <summary>
    ''' Fills every material field with the supplier code F-10 and the supplier Sul Metais, then
    ''' ticks the row.
    ''' </summary>
    Private Function AddMaterial(ByVal g As Hyper.GForm, ByVal codigo As String, ByVal description As String, ByVal peso As String, ByVal und As String) As Hyper.MaterialObj
        g.btAdd.PerformClick()
        Dim row As Hyper.MaterialObj = g.Panel1.Controls(g.Panel1.Controls.Count - 1)
        row.Codigo.Text = codigo
        row.FCodigo.Text = "F-10"
        row.Description.Text = description
        row.Fornecedor.Text = "Sul Metais"
        row.Peso.Text = peso
        row.Und.Text = und
        row.CheckBox1.Checked = True
        Return row
    End Function

    <Fact>
    Public Sub Material_AddsThenDeactivatesAnUncheckedRow()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        m.MaterialToolStripMenuItem.PerformClick()
        Dim g As Hyper.GForm = Last(Of Hyper.GForm)()
        ' The window opens with the one material Seed added.
        Assert.Equal("Chapa", CType(g.Panel1.Controls.Cast(Of Control).Single(), Hyper.MaterialObj).Description.Text)

        AddMaterial(g, "C-100", "Tubo", "4", "KG")
        Assert.Empty(Answer(Sub() g.btSave.PerformClick()))
        Dim tubo As Hyper.MaterialClass = m.MasterControle.ControlMaterial.getElement("Tubo")
        ' The new material takes ID 2, and its related fields read back as the texts entered.
        Assert.Equal({"2", "C-100", "F-10", "Sul Metais", "KG", "4"}, {tubo.ID.ToString, tubo.CodigoCliente, tubo.CodigoFornecedor, tubo.Fornecedor, tubo.Und, tubo.Peso.ToString})

        CType(g.Panel1.Controls(1), Hyper.MaterialObj).CheckBox1.Checked = False
        ' Unticking a stored material asks for confirmation, and OK deactivates it.
        Assert.Contains("Deseja realmente desativar?", Answer(Sub() g.btSave.PerformClick(), DialogResult.OK).Single())
        Assert.False(tubo.Enable)
        g.btReload.PerformClick()
        ' After reload, the window leaves out the deactivated material.
        Assert.Equal(1, g.Panel1.Controls.Count)
    End Sub

    <Fact>
    Public Sub Material_Validar_ShowsTheDuplicate_AndRefusesMissingFields()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        m.MaterialToolStripMenuItem.PerformClick()
        Dim g As Hyper.GForm = Last(Of Hyper.GForm)()

        AddMaterial(g, "C-100", "Chapa", "4", "KG")
        Assert.Contains("já existe um item com essa descrição", Answer(Sub() g.btSave.PerformClick()).Single())
        ' The search box is set to the duplicate's description, so GForm scrolls the existing row
        ' into view.
        Assert.Equal("Chapa", g.PesquisaText.Text)

        g.btReload.PerformClick()
        AddMaterial(g, "C-100", "Tubo", "pesado", "KG")
        ' A weight that does not parse as a number is refused.
        Assert.Contains("O peso do item", Answer(Sub() g.btSave.PerformClick()).Single())

        g.btReload.PerformClick()
        AddMaterial(g, "C-100", "Tubo", "4", "")
        ' An empty unit produces this single message.
        Assert.Equal({"Campos obrigatórios vazios!"}, Answer(Sub() g.btSave.PerformClick()))
        Assert.Equal(1, m.MasterControle.ControlMaterial.Length)
    End Sub

    <Fact>
    Public Sub Material_Validar_RefusesAnUnknownClientCodeThatIsNotAdded_AndSavesOnceItIs()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        m.MaterialToolStripMenuItem.PerformClick()
        Dim g As Hyper.GForm = Last(Of Hyper.GForm)()
        AddMaterial(g, "C-300", "Tubo", "4", "KG")

        ' An unregistered client code prompts a question. Cancel drops the save and shows a second
        ' message saying the form will not be saved.
        Dim seen As List(Of String) = Answer(Sub() g.btSave.PerformClick(), DialogResult.Cancel)
        Assert.Contains("C-300 não está cadastrado!", seen(0))
        Assert.Equal("Ocorreu alguns erros o formulário não será salvo!", seen(1))
        Assert.False(m.MasterControle.ControlMaterial.Exist("Tubo"))

        ' Answering OK accepts the unregistered code and saves the material with it.
        Assert.Contains("C-300 não está cadastrado!", Answer(Sub() g.btSave.PerformClick(), DialogResult.OK).Single())
        Assert.Equal("C-300", m.MasterControle.ControlMaterial.getElement("Tubo").CodigoCliente)
    End Sub

    <Fact>
    Public Sub Material_ExportsCsv_ThatImportAddsAsNewMaterials()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        m.MaterialToolStripMenuItem.PerformClick()
        Dim g As Hyper.GForm = Last(Of Hyper.GForm)()
        Dim fileName As String = Path.Combine(NewFolder(), "materiais.csv")
        File.WriteAllLines(fileName, {"C-9;F-1;Antigo;Sul Metais;1;KG;"})
        Answer(Sub() g.btExportar.PerformClick(), fileName)
        ' The export replaces the old line with code;supplier
        ' code;description;supplier;weight;unit;. The weight is formatted as ToString renders it
        ' in the current culture.
        Assert.Equal({"C-100;F-9;Chapa;Sul Metais;" & 2.5.ToString & ";KG;"}, File.ReadAllLines(fileName))

        ' Emptying the register lets the import add Chapa back without being refused as a
        ' duplicate.
        m.MasterControle.ControlMaterial.Clear()
        g.btReload.PerformClick()
        Answer(Sub() g.btImportar.PerformClick(), fileName)
        Answer(Sub() g.btSave.PerformClick())
        Dim chapa As Hyper.MaterialClass = m.MasterControle.ControlMaterial.getElement("Chapa")
        Assert.Equal({"C-100", "F-9", "Sul Metais", "KG"}, {chapa.CodigoCliente, chapa.CodigoFornecedor, chapa.Fornecedor, chapa.Und})
        Assert.Equal(2.5, chapa.Peso)

        ' A UTF-8 file without a byte order mark, as most editors write it.
        File.WriteAllLines(fileName, {"C-100;F-9;Chapa Ação+Zinco;Sul Metais;3;KG;"})
        ' An accented name with a plus sign imports as a new material.
        Answer(Sub() g.btImportar.PerformClick(), fileName)
        Answer(Sub() g.btSave.PerformClick())
        Assert.True(m.MasterControle.ControlMaterial.Exist("Chapa Ação+Zinco"))
    End Sub

    <Fact>
    Public Sub EntradaList_ShowsEachReceipt_AndItsButtonOpensItReadOnly()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        Dim receipt As Hyper.EntradaForm = FillReceipt(m, "50", "2")
        Dim receiptLine As Hyper.EntradaItemObj = receipt.Panel3.Controls(0)
        receiptLine.AddBt2.PerformClick()
        Rows(receiptLine)(1).multiploEmbalagem.Text = "25"
        ' Two package sizes on one line: 50 x 2 + 25 x 1 = 125.
        Rows(receiptLine)(1).qtdPalhetes.Text = "1"
        Answer(Sub() receipt.btSave.PerformClick())
        m.EntradaDeMatToolStripMenuItem.PerformClick()
        ' The receipt list shows one row per receipt, with its ID, type and warehouse.
        Dim row As Hyper.EntradaMaterialObj = Last(Of Hyper.GForm)().Panel1.Controls.Cast(Of Control).Single()
        Assert.Equal({"1", "Nota Fiscal", "Central"}, {row.Item.Text, row.Tipo.Text, row.Almo_Destino.Text})

        ' Modificar opens receipt 1 with its ID in the title and its fields disabled.
        row.Modificar.PerformClick()
        Dim f As Hyper.EntradaForm = Last(Of Hyper.EntradaForm)()
        Assert.Equal("Entrada de Materiais [ 1 ]", f.Text)
        Assert.False(f.ALMO.Enabled)
        Dim line As Hyper.EntradaItemObj = f.Panel3.Controls.Cast(Of Control).Single()
        Assert.Equal({"Chapa", "125"}, {line.MatDescription.Text, line.Total_Label.Text})
        ' Both size rows come back in the order they were entered, each disabled.
        Assert.Equal({"50x2", "25x1"}, Rows(line).Select(Function(r) r.multiploEmbalagem.Text & "x" & r.qtdPalhetes.Text))
        Assert.All(Rows(line), Sub(r) Assert.False(r.Enabled))
    End Sub

    <Fact>
    Public Sub MovimentList_ShowsEachMove_AndItsButtonOpensItReadOnly()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        Answer(Sub()
                   Receive(m, "50", "3")
                   ' Two of the three pallets move to Obra.
                   Send(Sub() m.ToolStripButton2.PerformClick(), "Obra", "2")
               End Sub)
        m.MovimentaçãoDeMaterialToolStripMenuItem.PerformClick()
        Dim row As Hyper.MovimentMaterialObj = Last(Of Hyper.GForm)().Panel1.Controls.Cast(Of Control).Single()
        Assert.Equal({"1", "Transferência", "Central", "Obra"}, {row.Item.Text, row.Tipo.Text, row.Almo_Origem.Text, row.Almo_Destino.Text})

        ' Reopening the move shows its single size row, 2 pallets of 50 for a total of 100.
        row.Modificar.PerformClick()
        Dim f As Hyper.MovForm = Last(Of Hyper.MovForm)()
        Assert.Equal("Movimentação de Materiais [ 1 ]", f.Text)
        Dim line As Hyper.EntradaItemObj = f.Panel3.Controls.Cast(Of Control).Single()
        Assert.Equal({"50", "2", "100"}, {Rows(line).Single().multiploEmbalagem.Text, Rows(line).Single().qtdPalhetes.Text, line.Total_Label.Text})
    End Sub

    <Fact>
    Public Sub AplicList_ShowsEachApplication()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        Answer(Sub()
                   Receive(m, "50", "3")
                   Send(Sub() m.ToolStripButton5.PerformClick(), "Prensa", "1")
               End Sub)
        m.AplicaçãoDeMaterialToolStripMenuItem.PerformClick()
        ' The application list uses the same row type as the move list.
        Dim row As Hyper.MovimentMaterialObj = Last(Of Hyper.GForm)().Panel1.Controls.Cast(Of Control).Single()
        ' The type column shows the text FillMove put in the type field, and the destination
        ' column shows the equipment.
        Assert.Equal({"1", "Transferência", "Central", "Prensa"}, {row.Item.Text, row.Tipo.Text, row.Almo_Origem.Text, row.Almo_Destino.Text})
    End Sub

    <Fact>
    Public Sub LotList_RowMenuMovesThatLot_AndListsItsMoves()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        Answer(Sub()
                   Receive(m, "50", "2")
                   ' One of the two lots moves to Obra, leaving the other in Central.
                   Send(Sub() m.ToolStripButton2.PerformClick(), "Obra", "1")
               End Sub)
        m.MaterialItemToolStripMenuItem.PerformClick()
        Dim lots As List(Of Hyper.MaterialObj_Item) = Last(Of Hyper.GForm)().Panel1.Controls.Cast(Of Hyper.MaterialObj_Item)().ToList()
        ' Each lot row shows its ID, current warehouse and quantity.
        Assert.Equal({"1:Obra:50", "2:Central:50"}, lots.Select(Function(l) l.Item.Text & ":" & l.Almo.Text & ":" & l.Qtd.Text))

        ' Lot 1 lists move 1, while lot 2 has no moves and shows that message instead.
        Assert.StartsWith("ID: 1 ", Answer(Sub() lots(0).VerMovBt.PerformClick()).Single())
        Assert.Equal({"Nenhuma movimentação para esse item!"}, Answer(Sub() lots(1).VerMovBt.PerformClick()))

        ' The row's move button opens a move from that lot's warehouse, filled with that one lot:
        ' multiple 50 and one pallet.
        lots(1).MovBt.PerformClick()
        Dim f As Hyper.MovForm = Last(Of Hyper.MovForm)()
        Assert.Equal("Central", f.Almo_Origem.Text)
        Dim line As Hyper.EntradaItemObj = f.Panel3.Controls.Cast(Of Control).Single()
        Assert.Equal({"Chapa", "50", "1"}, {line.MatDescription.Text, Rows(line).Single().multiploEmbalagem.Text, Rows(line).Single().qtdPalhetes.Text})
    End Sub
End Class
