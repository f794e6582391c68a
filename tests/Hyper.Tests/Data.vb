''' <summary>
''' Data that the tests start from, entered through the program's own registers and forms.
''' </summary>
Public Module Data
    ''' <summary>
    ''' One unit, client code, supplier, equipment type and material, and two warehouses.
    ''' </summary>
    Public Sub Seed(ByVal mc As Hyper.MasterControl)
        mc.ControlUnidade.Add("KG")
        mc.ControlCodigoCliente.Add("C-100")
        mc.ControlFornecedor.Add("Sul Metais")
        mc.ControlAlmoxarifado.Add("Central")
        mc.ControlAlmoxarifado.Add("Obra")
        mc.ControlTipoEquipamento.Add("Prensa")
        mc.ControlMaterial.Add("Chapa", 2.5, 1, "F-9", 1, 1)
    End Sub

    ''' <summary>
    ''' Receives pallets of Chapa into Central through the toolbar's receipt form.
    ''' </summary>
    Public Sub Receive(ByVal m As Hyper.Main, ByVal multiple As String, ByVal pallets As String)
        FillReceipt(m, multiple, pallets).btSave.PerformClick()
    End Sub

    ''' <summary>
    ''' Fills the toolbar's receipt form with pallets of Chapa for Central, not yet saved.
    ''' </summary>
    Public Function FillReceipt(ByVal m As Hyper.Main, ByVal multiple As String, ByVal pallets As String) As Hyper.EntradaForm
        m.ToolStripButton1.PerformClick()
        Dim f As Hyper.EntradaForm = Last(Of Hyper.EntradaForm)()
        f.tipoEntrada.Text = "Nota Fiscal"
        f.ALMO.Text = "Central"
        f.btAdd.PerformClick()
        Dim line As Hyper.EntradaItemObj = f.Panel3.Controls(0)
        line.MatDescription.Text = "Chapa"
        line.AddBt2.PerformClick()
        Rows(line)(0).multiploEmbalagem.Text = multiple
        Rows(line)(0).qtdPalhetes.Text = pallets
        Return f
    End Function

    ''' <summary>
    ''' Opens a form of the movement kind from open, picks origin and destination and the material
    ''' Chapa, then leaves the stock rows for the caller to change.
    ''' </summary>
    Public Function FillMove(ByVal open As Action, ByVal destination As String) As Hyper.MovForm
        open()
        Dim f As Hyper.MovForm = Last(Of Hyper.MovForm)()
        f.tipoEntrada.Text = "Transferência"
        f.Almo_Origem.Text = "Central"
        f.Almo_Destino.Text = destination
        f.btAdd.PerformClick()
        Dim line As Hyper.EntradaItemObj = f.Panel3.Controls(0)
        line.MatDescription.Text = "Chapa"
        Return f
    End Function

    ''' <summary>
    ''' Sends the given count of Chapa's pallets from Central to destination and saves.
    ''' </summary>
    Public Sub Send(ByVal open As Action, ByVal destination As String, ByVal pallets As String)
        Dim f As Hyper.MovForm = FillMove(open, destination)
        Rows(f.Panel3.Controls(0))(0).qtdPalhetes.Text = pallets
        f.btSave.PerformClick()
    End Sub

    Public Function Rows(ByVal line As Hyper.EntradaItemObj) As List(Of Hyper.UserControl1)
        Return line.Panel1.Controls.Cast(Of Hyper.UserControl1)().ToList()
    End Function
End Module
