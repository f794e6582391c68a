''' <summary>
''' Provides a toolbar form and a helper that reports material quantities per document. Each HelpBox
''' button exits the application, opens a stock-selection window, or has a shared controller add an
''' entry, movement or application form to the main window. HelpFilter.Initialize builds a private
''' list of rows by walking entry documents (type 0) and then movement documents (type 1), and sums
''' item quantities for each document and material. Exportar fills that list, writes it as a
''' semicolon-separated file and empties it again. Show draws whatever the list holds when it is
''' called into a panel, and it never fills the list itself.
''' </summary>
Public NotInheritable Class HelpBox

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Application.Exit()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim obj As New SelectEstoque
        ' The new window gets the main form's shared controller before it is shown, so it works on
        ' the same data.
        obj.mControl = Main.MasterControle
        obj.Show()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Main.MasterControle.ControlEntradaMaterial.AddForm(Main)
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Main.MasterControle.ControlMovimentMaterial.AddForm(Main)
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Main.MasterControle.ControlAplicMaterial.AddForm(Main)
    End Sub

    Private Sub HelpBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Matches the form's size to the MDI parent's width and height, which requires the form to
        ' be opened as an MDI child.
        Me.Size = New Size(MdiParent.Width, MdiParent.Height)
    End Sub
End Class

Public Class HelpFilter
    ''' <summary>
    ''' The constructor replaces this default instance with the caller's controller.
    ''' </summary>
    Public mControl As New MasterControl

    ''' <summary>
    ''' One report row. tipoDoc is 0 for an entry and 1 for a movement, and qtd is the running total
    ''' for the (tipoDoc, idDoc, idMat) key.
    ''' </summary>
    Private Class mItem
        Public tipoDoc As Integer = 0
        Public idDoc As Integer = 0

        Public idMat As Integer = 0
        Public qtd As Integer = 0

        Public Sub New(ByVal _tipoDoc As Integer, ByVal _idDoc As Integer, ByVal _idMat As Integer, ByVal _qtd As Integer)
            tipoDoc = _tipoDoc
            idDoc = _idDoc
            idMat = _idMat
            qtd = _qtd
        End Sub
    End Class

    Private lista As New List(Of mItem)

    Public Sub New(ByVal _mControl As MasterControl)
        mControl = _mControl
    End Sub

    Private Sub Clear()
        lista.Clear()
    End Sub
    Private Sub Initialize()
        ' Clearing first stops a repeated call from adding the same quantities a second time.
        lista.Clear()
        For Each N As EntradaClass In mControl.ControlEntradaMaterial.Lista
            For Each itemID As Integer In N.ListaID_Itens
                Dim fitem As MaterialItemClass = Nothing
                fitem = mControl.ControlMaterial_Item.getElement(itemID)
                ' Adds the item to the existing row with the same key, or creates a row if none
                ' matches. For example, entry 5 with two items of material 7 holding 3 and 4
                ' yields a single row with qtd 7.
                Dim flag As Boolean = True
                For Each item As mItem In lista
                    If item.tipoDoc = 0 And item.idDoc = N.ID And item.idMat = fitem.ID_Material Then
                        item.qtd += fitem.QuantidadeInicial
                        flag = False
                    End If
                Next
                If flag = True Then lista.Add(New mItem(0, N.ID, fitem.ID_Material, fitem.QuantidadeInicial))
            Next
        Next

        ' Movements use tipoDoc 1, so an entry and a movement that share an ID stay in separate
        ' rows.
        For Each N As MovimentClass In mControl.ControlMovimentMaterial.Lista
            For Each itemID As Integer In N.ListaID_Itens
                Dim fitem As MaterialItemClass = Nothing
                fitem = mControl.ControlMaterial_Item.getElement(itemID)
                Dim flag As Boolean = True
                For Each item As mItem In lista
                    If item.tipoDoc = 1 And item.idDoc = N.ID And item.idMat = fitem.ID_Material Then
                        item.qtd += fitem.QuantidadeInicial
                        flag = False
                    End If
                Next
                If flag = True Then lista.Add(New mItem(1, N.ID, fitem.ID_Material, fitem.QuantidadeInicial))
            Next
        Next
    End Sub

    Public Sub Exportar()
        Initialize()
        Dim DialogS As New SaveFileDialog
        DialogS.Filter = "CSV Files (*.csv)|*.csv|All Files (*.*)|*.*"
        If DialogS.ShowDialog(Main) = Windows.Forms.DialogResult.OK Then
            Dim FileName As String

            FileName = DialogS.FileName
            ' The writer below opens in append mode, so the old file is deleted to keep its
            ' content out of the export.
            If System.IO.File.Exists(FileName) = True Then
                System.IO.File.Delete(FileName)
            End If

            Dim objWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(FileName, True)
            ' The header has twelve columns. Entry rows put the document Tipo under Tipo Doc, the
            ' Description under Origem and the Almoxarifado under Destino. Movement rows put the
            ' Description under Tipo Doc and the origin and destination stores under Origem and
            ' Destino. Every line ends with a trailing semicolon.
            objWriter.WriteLine("Tipo;Data;Tipo Doc;Nº Doc;Origem;Destino;Código Cliente;Código Fornecedor;Fornecedor;Descrição do Material;Quantidade;Unidade;")
            For Each item As mItem In lista
                Dim temp As String = ""
                If item.tipoDoc = 0 Then
                    temp += "Entrada de Material;" + mControl.ControlEntradaMaterial.getElement(item.idDoc).Data + ";" + _
                    mControl.ControlEntradaMaterial.getElement(item.idDoc).Tipo + ";" + CStr(item.idDoc) + ";" + _
                    mControl.ControlEntradaMaterial.getElement(item.idDoc).Description + ";" + _
                    mControl.ControlEntradaMaterial.getElement(item.idDoc).Almoxarifado + ";"

                End If
                If item.tipoDoc = 1 Then
                    temp += "Movimentação de Material;" + mControl.ControlMovimentMaterial.getElement(item.idDoc).Data + ";" + _
                    mControl.ControlMovimentMaterial.getElement(item.idDoc).Description + ";" + CStr(item.idDoc) + ";" + _
                    mControl.ControlMovimentMaterial.getElement(item.idDoc).AlmoxarifadoOrigem + ";" + _
                    mControl.ControlMovimentMaterial.getElement(item.idDoc).AlmoxarifadoDestino + ";"
                End If
                ' The material columns are shared by both row types and follow the five document
                ' columns.
                temp += mControl.ControlMaterial.getElement(item.idMat).CodigoCliente + ";"

                temp += mControl.ControlMaterial.getElement(item.idMat).CodigoFornecedor + ";"
                temp += mControl.ControlMaterial.getElement(item.idMat).Fornecedor + ";"
                temp += mControl.ControlMaterial.getElement(item.idMat).Description + ";"
                temp += item.qtd.ToString + ";"
                temp += mControl.ControlMaterial.getElement(item.idMat).Und + ";"
                objWriter.WriteLine(temp)
            Next

            objWriter.Close()
            MsgBox("Exportado!")
            ' Opens the exported file with the application registered for its type.
            System.Diagnostics.Process.Start(FileName)
        End If
        ' This runs even when the dialog is cancelled, so the list is always empty after Exportar
        ' returns.
        Clear()
    End Sub

    ''' <summary>
    ''' Replaces the panel's controls with one item control per row, numbered from 1, and leaves
    ''' each row's checkbox checked.
    ''' </summary>
    Public Sub Show(ByVal p As System.Windows.Forms.Panel)
        p.Controls.Clear()
        Dim cont As Integer = 1
        For Each item As mItem In lista
            Dim newObj As New MaterialObj_Item
            newObj.Description.Text = mControl.ControlMaterial.getElement(item.idMat).Description
            newObj.Und.Text = mControl.ControlMaterial.getElement(item.idMat).Und
            newObj.Codigo.Text = mControl.ControlMaterial.getElement(item.idMat).CodigoCliente
            newObj.FCodigo.Text = mControl.ControlMaterial.getElement(item.idMat).CodigoFornecedor
            newObj.Fornecedor.Text = mControl.ControlMaterial.getElement(item.idMat).Fornecedor
            newObj.Qtd.Text = item.qtd.ToString
            ' The Almo box shows the document ID, not a store name.
            newObj.Almo.Text = item.idDoc
            newObj.Item.Text = cont.ToString
            newObj.CheckBox1.Checked = True
            newObj.mControl = mControl
            newObj.VerMovBt.Visible = False
            p.Controls.Add(newObj)
            cont += 1
        Next
        ' The controller's Organizar call then arranges the controls that were added to the panel.
        mControl.ControlAlmoxarifado.Organizar(p)
    End Sub

End Class
