''' <summary>
''' Checks the stock, receipt, consumption and movement reports end to end through the user
''' interface. Each test builds the same state with Prepare on a fresh Main, opens a report from a
''' toolbar or menu item, fills its picker or filter form, and reads the rows of the resulting GForm
''' through Quantities. CSV exports go through Export, which answers the save dialog with a path in
''' a new folder and returns the written lines for comparison.
''' </summary>
Public Class ReportTests
    ''' <summary>
    ''' 3 pallets of 50 received into Central, one of them moved to Obra and one consumed in Prensa.
    ''' </summary>
    Private Function Prepare() As Hyper.Main
        ' Start shows a new Main in an empty working folder, so every test begins with no data
        ' left over from an earlier one.
        Dim m As Hyper.Main = Start()
        Seed(m.MasterControle)
        ' Answer runs these steps with no queued answers, so each message box they raise gets OK
        ' and each other modal form gets its accept button.
        Answer(Sub()
                   Receive(m, "50", "3")
                   Send(Sub() m.ToolStripButton2.PerformClick(), "Obra", "1")
                   Send(Sub() m.ToolStripButton5.PerformClick(), "Prensa", "1")
               End Sub)
        Return m
    End Function

    ''' <summary>
    ''' Flattens each MaterialObj_Item row in Panel1, in control order, to
    ''' Item:Description:Almo:Qtd, so a whole report compares as one string array.
    ''' </summary>
    Private Function Quantities(ByVal g As Hyper.GForm) As String()
        Return g.Panel1.Controls.Cast(Of Hyper.MaterialObj_Item)().Select(Function(r) r.Item.Text & ":" & r.Description.Text & ":" & r.Almo.Text & ":" & r.Qtd.Text).ToArray()
    End Function

    <Fact>
    Public Sub Estoque_ShowsStockPerMaterialAndWarehouse_AndExportsCsv()
        Dim m As Hyper.Main = Prepare()
        m.PrintPreviewToolStripButton.PerformClick()
        Dim pick As Hyper.SelectEstoque = Last(Of Hyper.SelectEstoque)()
        pick.Button1.PerformClick()
        pick.OK_Button.PerformClick()
        Dim g As Hyper.GForm = Last(Of Hyper.GForm)()
        Assert.Equal("Estoque por Almoxarifado", g.Text)
        ' Every column header must end inside the header panel's width, so none of them is cut
        ' off.
        Assert.All(g.Header.Controls.Cast(Of Control), Sub(h) Assert.InRange(h.Right, 0, g.Header.Width))
        ' Central keeps 150 received minus 50 moved and 50 consumed, giving 50, and Obra holds the
        ' 50 that were moved there.
        Assert.Equal({"1:Chapa:Central:50", "1:Chapa:Obra:50"}, Quantities(g))

        Dim lines As List(Of String) = Export(Sub() g.btExportar.PerformClick(), Path.Combine(NewFolder(), "estoque.csv"))
        ' The export has a header row and then one semicolon-terminated row per warehouse, in the
        ' same order as the grid.
        Assert.Equal({"Codigo Cliente;Código Fornecedor;Descrição;Fornecedor;Quantidade;Unidade;Almoxarifado;",
                      "C-100;F-9;Chapa;Sul Metais;50;KG;Central;", "C-100;F-9;Chapa;Sul Metais;50;KG;Obra;"}, lines)
    End Sub

    <Fact>
    Public Sub EntradaReport_TotalsWhatTheWarehouseReceivedInTheDates_AndExportsCsv()
        Dim m As Hyper.Main = Prepare()
        m.EntradaDeMaterialToolStripMenuItem.PerformClick()
        Dim filter As Hyper.FiltrarForm = Last(Of Hyper.FiltrarForm)()
        filter.ComboBox1.Text = "Central"
        filter.OK_Button.PerformClick()
        Dim g As Hyper.GForm = Last(Of Hyper.GForm)()
        Assert.Equal("Entrada de Material por Almoxarifado", g.Text)
        ' The lot that moved to Obra is no longer counted for Central.
        Assert.Equal({"1:Chapa:Central:100"}, Quantities(g))

        Dim lines As List(Of String) = Export(Sub() g.btExportar.PerformClick(), Path.Combine(NewFolder(), "entradas.csv"))
        ' lines(0) is the header row, so lines(1) is the only data row, showing 150 received minus
        ' the 50 moved away.
        Assert.Equal("C-100;F-9;Chapa;Sul Metais;100;KG;Central;", lines(1))
    End Sub

    <Fact>
    Public Sub EntradaReport_LeavesOutOtherDates_AndNeedsAWarehouse()
        Dim m As Hyper.Main = Prepare()
        m.EntradaDeMaterialToolStripMenuItem.PerformClick()
        Dim filter As Hyper.FiltrarForm = Last(Of Hyper.FiltrarForm)()
        ' With no warehouse chosen, OK keeps the filter open instead of building a report.
        filter.OK_Button.PerformClick()
        Assert.False(filter.IsDisposed)

        ' The receipts are dated today, so a range from tomorrow to the day after must leave the
        ' report with no rows.
        filter.DataBegin.Value = Date.Today.AddDays(1)
        filter.DataEnd.Value = Date.Today.AddDays(2)
        filter.ComboBox1.Text = "Central"
        filter.OK_Button.PerformClick()
        Assert.Empty(Last(Of Hyper.GForm)().Panel1.Controls)
    End Sub

    <Fact>
    Public Sub AplicacaoReport_TotalsWhatWasConsumedFromTheWarehouse()
        Dim m As Hyper.Main = Prepare()
        m.AplicaçãoDeMaterialToolStripMenuItem1.PerformClick()
        Dim filter As Hyper.FiltrarForm = Last(Of Hyper.FiltrarForm)()
        filter.ComboBox1.Text = "Central"
        filter.OK_Button.PerformClick()
        Dim g As Hyper.GForm = Last(Of Hyper.GForm)()
        Assert.Equal("Aplicação de Material por Almoxarifado", g.Text)
        ' Only the pallet consumed in Prensa counts, which is one pallet of 50.
        Assert.Equal({"1:Chapa:Central:50"}, Quantities(g))
    End Sub

    <Fact>
    Public Sub MovimentacaoReport_ExportsTotalsPerReceiptAndPerMove()
        Dim m As Hyper.Main = Prepare()
        ' The receipt's stored date is read back, so the expected rows match whatever day and
        ' format the program wrote.
        Dim today As String = m.MasterControle.ControlEntradaMaterial.getElement(1).Data
        Dim lines As List(Of String) = Export(Sub() m.MovimentaçãoToolStripMenuItem.PerformClick(), Path.Combine(NewFolder(), "movimentos.csv"))
        ' The receipt row totals all three pallets as 150, the transfer row shows the one pallet
        ' of 50 moved to Obra, and the consumption has no row.
        Assert.Equal({"Tipo;Data;Tipo Doc;Nº Doc;Origem;Destino;Código Cliente;Código Fornecedor;Fornecedor;Descrição do Material;Quantidade;Unidade;",
                      "Entrada de Material;" & today & ";Nota Fiscal;1;[Nenhuma Informação Adicional];Central;C-100;F-9;Sul Metais;Chapa;150;KG;",
                      "Movimentação de Material;" & today & ";Transferência;1;Central;Obra;C-100;F-9;Sul Metais;Chapa;50;KG;"}, lines)
    End Sub
End Class
