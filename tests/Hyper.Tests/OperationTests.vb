''' <summary>
''' These tests drive the receipt, movement, application and inventory forms through their buttons,
''' starting from the data Seed adds. They check the lots, records and messages that result. Each
''' test calls Start for a new Main, so every register begins empty and the first records get ID 1.
''' Answer wraps each action that may show messages and returns their texts, so an empty result
''' means the save passed validation.
''' </summary>
Public Class OperationTests
    <Fact>
    Public Sub Entrada_ShowsTotals_AndSavingMakesOneLotPerPallet()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        ' One size row of 50 per pallet times 3 pallets gives a row total of 150. The line has
        ' only that row, so its total is also 150.
        Dim f As Hyper.EntradaForm = FillReceipt(m, "50", "3")
        Dim line As Hyper.EntradaItemObj = f.Panel3.Controls(0)
        ' The code and unit shown on the line come from the material Chapa as Seed registered it.
        Assert.Equal({"C-100", "KG", "150", "150"}, {line.CodText.Text, line.UndText.Text, Rows(line)(0).TextBox1.Text, line.Total_Label.Text})

        Assert.Empty(Answer(Sub() f.btSave.PerformClick()))

        Dim mc As Hyper.MasterControl = m.MasterControle
        Dim receipt As Hyper.EntradaClass = mc.ControlEntradaMaterial.getElement(1)
        Assert.Equal({"Nota Fiscal", "Central", f.Data.Text}, {receipt.Tipo, receipt.Almoxarifado, receipt.Data})
        ' Saving splits the 3 pallets into lots 1, 2 and 3, one per pallet, and receipt 1 lists
        ' them in that order.
        Assert.Equal({1, 2, 3}, receipt.ListaID_Itens)
        ' Each lot starts with the pallet multiple as both its initial and current quantity and
        ' points back to receipt 1.
        Assert.All(mc.ControlMaterial_Item.Lista, Sub(l) Assert.Equal({50, 50, 1}, {l.QuantidadeInicial, l.Quantidade, l.ID_Entrada}))
        ' A successful save clears the form's lines.
        Assert.Empty(f.Panel3.Controls)
    End Sub

    <Fact>
    Public Sub Entrada_Validar_RefusesIncompleteHeaderUnknownWarehouseAndEmptyLines()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        ' Each step breaks a check that runs earlier than the last failing one. The messages
        ' therefore show the order of the checks: header, then warehouse, then the lines. Each
        ' refused attempt shows exactly one message.
        Dim f As Hyper.EntradaForm = FillReceipt(m, "50", "x")
        Assert.Contains("quantidade de palhetes inválido", Answer(Sub() f.btSave.PerformClick()).Single())
        Rows(f.Panel3.Controls(0))(0).qtdPalhetes.Text = "0"
        Assert.Contains("Nenhum item adicionado", Answer(Sub() f.btSave.PerformClick()).Single())
        f.ALMO.Text = "Depósito"
        Assert.Contains("Almoxarida de destino não existe!", Answer(Sub() f.btSave.PerformClick()).Single())
        f.tipoEntrada.Text = ""
        Assert.Contains("Dados de entrada estão incompletos!", Answer(Sub() f.btSave.PerformClick()).Single())
        ' None of the refused attempts stored a receipt.
        Assert.Equal(0, m.MasterControle.ControlEntradaMaterial.Length)
    End Sub

    <Fact>
    Public Sub Movimentacao_OffersTheOriginStock_AndMovesTheChosenPallets()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        ' Three lots of 50 now sit in Central.
        Answer(Sub() Receive(m, "50", "3"))
        Dim f As Hyper.MovForm = FillMove(Sub() m.ToolStripButton2.PerformClick(), "Obra")
        Dim row As Hyper.UserControl1 = Rows(f.Panel3.Controls(0)).Single()
        ' The move form fills the line from the origin's stock of Chapa: multiple 50 and all 3
        ' pallets. It offers pallet counts from 0 to 3.
        Assert.Equal({"50", "3"}, {row.multiploEmbalagem.Text, row.qtdPalhetes.Text})
        Assert.Equal({"0", "1", "2", "3"}, row.qtdPalhetes.Items.Cast(Of String)())

        row.qtdPalhetes.Text = "2"
        ' 2 pallets x 50 = 100.
        Assert.Equal("100", CType(f.Panel3.Controls(0), Hyper.EntradaItemObj).Total_Label.Text)
        Assert.Empty(Answer(Sub() f.btSave.PerformClick()))

        Dim mc As Hyper.MasterControl = m.MasterControle
        ' Lots 1 and 2 change warehouse in place to Obra, while lot 3 stays in Central.
        Assert.Equal({"Obra", "Obra", "Central"}, mc.ControlMaterial_Item.Lista.Select(Function(l) l.Almoxarifado))
        Assert.Equal({1, 2}, mc.ControlMovimentMaterial.getElement(1).ListaID_Itens)
        ' Lot 2 now reports movement 1 among its moves.
        Assert.StartsWith("ID: 1 ", Answer(Sub() mc.ControlMaterial_Item.getElement(2).ShowMoviments()).Single())
    End Sub

    <Fact>
    Public Sub Movimentacao_Validar_RefusesMoreThanTheStock_AndTheSameWarehouse()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        Answer(Sub() Receive(m, "50", "3"))
        Dim f As Hyper.MovForm = FillMove(Sub() m.ToolStripButton2.PerformClick(), "Obra")
        ' 4 pallets exceed the 3 in stock.
        Rows(f.Panel3.Controls(0))(0).qtdPalhetes.Text = "4"
        Assert.Contains("superior ao estoque", Answer(Sub() f.btSave.PerformClick()).Single())
        ' The count is still 4, yet only the same-warehouse message appears, so that check runs
        ' before the stock check.
        f.Almo_Destino.Text = "Central"
        Assert.Contains("origem e destino iguais", Answer(Sub() f.btSave.PerformClick()).Single())
        Assert.Equal(0, m.MasterControle.ControlMovimentMaterial.Length)
    End Sub

    <Fact>
    Public Sub Aplicacao_ConsumesTheChosenPalletsIntoTheEquipment()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        Answer(Sub() Receive(m, "50", "3"))
        ' ToolStripButton5 opens the movement form as an application, where the destination must
        ' be an equipment type.
        Dim f As Hyper.MovForm = FillMove(Sub() m.ToolStripButton5.PerformClick(), "Prensa")
        f.tipoEntrada.Text = "Consumo"
        Rows(f.Panel3.Controls(0))(0).qtdPalhetes.Text = "2"
        Assert.Empty(Answer(Sub() f.btSave.PerformClick()))

        Dim mc As Hyper.MasterControl = m.MasterControle
        Dim aplic As Hyper.AplicClass = mc.ControlAplicMaterial.getElement(1)
        Assert.Equal({"Consumo", "Central", "Prensa"}, {aplic.Description, aplic.AlmoxarifadoOrigem, aplic.EquipamentoDestino})
        Assert.Equal({1, 2}, aplic.ListaID_Itens)
        ' Both applied lots drop to quantity 0 and are disabled. Lot 3 keeps 50 and stays enabled.
        Assert.Equal({0, 0, 50}, mc.ControlMaterial_Item.Lista.Select(Function(l) l.Quantidade))
        Assert.Equal({False, False, True}, mc.ControlMaterial_Item.Lista.Select(Function(l) l.Enable))
    End Sub

    <Fact>
    Public Sub Aplicacao_Validar_RefusesADestinationThatIsNoEquipment()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        Answer(Sub() Receive(m, "50", "3"))
        ' Obra is a warehouse, not an equipment type, so the application is refused.
        Dim f As Hyper.MovForm = FillMove(Sub() m.ToolStripButton5.PerformClick(), "Obra")
        Assert.Contains("Equipamento de destino não existe!", Answer(Sub() f.btSave.PerformClick()).Single())
        Assert.Equal(0, m.MasterControle.ControlAplicMaterial.Length)
    End Sub

    <Fact>
    Public Sub Inventario_ConsumesTheShortfallOfTheCountedPallets()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        Answer(Sub()
                   Receive(m, "50", "3")
                   ' A count of 1 pallet left out of 3 consumes the shortfall of 2 into Prensa as
                   ' application 1.
                   Send(Sub() m.AplicarInventárioToolStripMenuItem1.PerformClick(), "Prensa", "1")
               End Sub)
        Dim mc As Hyper.MasterControl = m.MasterControle
        Assert.Equal({1, 2}, mc.ControlAplicMaterial.getElement(1).ListaID_Itens)
        ' The two lots consumed go to 0, and the counted one keeps its 50.
        Assert.Equal({0, 0, 50}, mc.ControlMaterial_Item.Lista.Select(Function(l) l.Quantidade))

        ' A count of zero consumes all that is left.
        Assert.Empty(Answer(Sub() Send(Sub() m.AplicarInventárioToolStripMenuItem1.PerformClick(), "Prensa", "0")))
        ' The second inventory consumes lot 3, the only one still in stock.
        Assert.Equal({3}, mc.ControlAplicMaterial.getElement(2).ListaID_Itens)
    End Sub

    <Fact>
    Public Sub PrintPreview_DrawsTheReceiptAndTheMove()
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        Dim pages As Integer = 0
        Dim receipt As Hyper.EntradaForm = FillReceipt(m, "50", "3")
        ' This handler counts every page raised for the receipt; the move's handler adds to the
        ' same counter.
        AddHandler receipt.PrintDoc.PrintPage, Sub(s, e) pages += 1
        ' A receipt with one line previews on a single page.
        Answer(Sub() receipt.ToolStripButton1.PerformClick())
        Assert.Equal(1, pages)
        ' Saving the receipt puts stock in Central for the move form to offer.
        Answer(Sub() receipt.btSave.PerformClick())

        Dim move As Hyper.MovForm = FillMove(Sub() m.ToolStripButton2.PerformClick(), "Obra")
        AddHandler move.PrintDoc.PrintPage, Sub(s, e) pages += 1
        Answer(Sub() move.ToolStripButton1.PerformClick())
        ' The move form's single line also previews on one page, bringing the shared count to 2.
        Assert.Equal(2, pages)

        ' Lines that pass the bottom margin go on to a second page, as the preview renders them.
        m.ToolStripButton1.PerformClick()
        ' These are fresh, empty forms; each is given 60 lines below.
        Dim longReceipt As Hyper.EntradaForm = Last(Of Hyper.EntradaForm)()
        m.ToolStripButton2.PerformClick()
        Dim longMove As Hyper.MovForm = Last(Of Hyper.MovForm)()
        For i As Integer = 1 To 60
            longReceipt.btAdd.PerformClick()
            longMove.btAdd.PerformClick()
        Next
        For Each doc As System.Drawing.Printing.PrintDocument In {longReceipt.PrintDoc, longMove.PrintDoc}
            pages = 0
            AddHandler doc.PrintPage, Sub(s, e) pages += 1
            ' PreviewPrintController renders the pages in memory with no printer, still raising
            ' PrintPage once per page.
            doc.PrintController = New System.Drawing.Printing.PreviewPrintController
            doc.Print()
            ' Sixty lines span exactly two pages on both forms.
            Assert.Equal(2, pages)
        Next
    End Sub
End Class
