' Filters material movements by a date range and a chosen warehouse, then shows the summed
' quantities in a new GForm report window. OK_Button_Click opens the report and, depending on
' aplicType, fills its panel from either the entry records or the application records. Both fill
' routines check each record's date with checkData against DataBegin and DataEnd. They then total
' quantities per material and warehouse and add one checked row per total. The report's export
' button is wired to GFormExportar, which writes those rows to a semicolon-separated file, and
' every lookup goes through the shared mControl instance.
Imports System.IO

Public Class FiltrarForm

    Public mControl As New MasterControl
    ''' <summary>
    ''' Chooses the report source: True reads application records matched by origin warehouse, False
    ''' reads entry records.
    ''' </summary>
    Public aplicType As Boolean = False


    ''' <summary>
    ''' Running total for one material in one warehouse while records are summed; qtd is increased
    ''' in place whenever another matching item is found.
    ''' </summary>
    Private Class mItem
        Public id As Integer = 0
        Public id_almo As Integer = 0
        Public qtd As Integer = 0

        Public Sub New(ByVal _id As Integer, ByVal _id_almo As Integer, ByVal _qtd As Integer)
            id = _id
            id_almo = _id_almo
            qtd = _qtd
        End Sub
    End Class

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub


    Private Sub FiltrarForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the warehouses into ComboBox1; the selected text is later compared against record
        ' warehouse text and warehouse descriptions.
        mControl.ControlAlmoxarifado.AddComboBox(ComboBox1)
    End Sub

    ''' <summary>
    ''' Both ends are inclusive, so a date equal to DataBegin or DataEnd passes. Convert.ToDateTime
    ''' throws on text it cannot parse, so both boxes and the record date must hold valid dates. And
    ''' does not short-circuit, so all conversions run even when the first comparison fails.
    ''' </summary>
    Function checkData(ByVal dataText As String) As Boolean
        If Convert.ToDateTime(dataText) >= Convert.ToDateTime(DataBegin.Text) And Convert.ToDateTime(dataText) <= Convert.ToDateTime(DataEnd.Text) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' With an empty warehouse selection, no report is created and this dialog stays open.
        If Not ComboBox1.Text = "" Then
            Dim nForm As New GForm
            nForm.MdiParent = Main
            ' The handler is attached to each new report window, so every report exports its own
            ' panel.
            AddHandler nForm.btExportar.Click, AddressOf GFormExportar
            mControl.ControlMaterial_Item.Header(nForm.Header)
            If aplicType = True Then
                nForm.Text = "Aplicação de Material por Almoxarifado"
                AutoCheck_AplicMaterial(nForm.Panel1, ComboBox1.Text)
            Else
                nForm.Text = "Entrada de Material por Almoxarifado"
                AutoCheck(nForm.Panel1, ComboBox1.Text)
            End If
            nForm.Show()
            Me.Close()
        End If

    End Sub

    Sub AutoCheck(ByVal p As Panel, ByVal almo As String)
        Dim mItens As New List(Of mItem)
        ' A record is skipped whole when its date is outside the range or its warehouse text
        ' differs from almo.
        For Each element As EntradaClass In mControl.ControlEntradaMaterial.Lista
            If checkData(element.Data) Then
                If element.Almoxarifado = almo Then
                    For Each item In element.ListaID_Itens
                        Dim mat As MaterialItemClass = mControl.ControlMaterial_Item.getElement(item)
                        Dim check As Boolean = True
                        ' This is a linear search for a total with the same material and warehouse
                        ' ids. For example, items of material 5 in warehouse 2 with initial
                        ' quantities 10 and 4 end as one entry with qtd 14. check stays True only
                        ' when nothing matched, and then a new entry is added.
                        For Each total In mItens
                            If total.id = mat.ID_Material And total.id_almo = mat.ID_Almoxarifado Then
                                total.qtd += mat.QuantidadeInicial
                                check = False
                            End If
                        Next
                        If check = True Then mItens.Add(New mItem(mat.ID_Material, mat.ID_Almoxarifado, mat.QuantidadeInicial))
                    Next
                End If
            End If
        Next
        Dim item_ As Integer = 1
        For Each element As mItem In mItens
            ' The item's own warehouse id is mapped back to its description. Totals whose items
            ' sit in a warehouse other than the selected one produce no row.
            Dim nAlmo As String = mControl.ControlAlmoxarifado.getElement(element.id_almo).Description
            If nAlmo = almo Then
                Dim nObj As New MaterialObj_Item
                nObj.Description.Text = mControl.ControlMaterial.getElement(element.id).Description
                nObj.Und.Text = mControl.ControlMaterial.getElement(element.id).Und
                nObj.Codigo.Text = mControl.ControlMaterial.getElement(element.id).CodigoCliente
                nObj.FCodigo.Text = mControl.ControlMaterial.getElement(element.id).CodigoFornecedor
                nObj.Fornecedor.Text = mControl.ControlMaterial.getElement(element.id).Fornecedor
                nObj.Qtd.Text = element.qtd.ToString
                nObj.Almo.Text = nAlmo
                ' Rows are numbered from 1 in the order their totals were first seen.
                nObj.Item.Text = item_.ToString
                nObj.CheckBox1.Checked = True
                nObj.mControl = mControl
                nObj.VerMovBt.Visible = False
                p.Controls.Add(nObj)
                item_ += 1
            End If
        Next
        ' Arranges the added rows inside the panel once they are all present.
        mControl.ControlAlmoxarifado.Organizar(p)
        mItens.Clear()
    End Sub

    Sub GFormExportar(ByVal sender As Object, ByVal e As EventArgs)
        ' The click sender is the export button, and its Owner's FindForm returns the report
        ' window holding it, so one handler serves every open report. Owner is resolved at run
        ' time because sender is typed Object.
        Dim tForm As GForm = sender.Owner.FindForm
        Dim svd As New SaveFileDialog()
        svd.Filter = "CSV Files (*.csv)|*.csv|All Files (*.*)|*.*"
        If svd.ShowDialog(Main) = DialogResult.OK Then
            Dim filename As String = svd.FileName
            ' The writer is opened with append True, so deleting first keeps an existing file from
            ' gaining a second header and duplicate rows.
            If File.Exists(filename) Then
                File.Delete(filename)
            End If
            Dim fileWriter As System.IO.StreamWriter
            fileWriter = My.Computer.FileSystem.OpenTextFileWriter(filename, True)
            fileWriter.WriteLine("Codigo Cliente;Código Fornecedor;Descrição;Fornecedor;Quantidade;Unidade;Almoxarifado;")
            ' Every control in the panel is cast to MaterialObj_Item, so the panel must hold only
            ' those rows. Fields are joined with semicolons, each line ends with one, and field
            ' text is written as is, without quoting.
            For Each row As MaterialObj_Item In tForm.Panel1.Controls
                fileWriter.WriteLine(row.Codigo.Text & ";" & row.FCodigo.Text & ";" & row.Description.Text & ";" & row.Fornecedor.Text & ";" & row.Qtd.Text & ";" & row.Und.Text & ";" & row.Almo.Text & ";")
            Next
            fileWriter.Close()

            MsgBox("Exportado!")
            ' Opens the saved file with the program associated with its extension.
            Process.Start(filename)
        End If
    End Sub

    ''' <summary>
    ''' Does the same summing and row building as AutoCheck, but over application records matched by
    ''' their origin warehouse.
    ''' </summary>
    Sub AutoCheck_AplicMaterial(ByVal p As Panel, ByVal almo As String)
        Dim mItens As New List(Of mItem)
        For Each element As AplicClass In mControl.ControlAplicMaterial.Lista
            If checkData(element.Data) Then
                If element.AlmoxarifadoOrigem = almo Then
                    For Each item In element.ListaID_Itens
                        Dim mat As MaterialItemClass = mControl.ControlMaterial_Item.getElement(item)
                        Dim check As Boolean = True
                        For Each total In mItens
                            If total.id = mat.ID_Material And total.id_almo = mat.ID_Almoxarifado Then
                                total.qtd += mat.QuantidadeInicial
                                check = False
                            End If
                        Next
                        If check = True Then mItens.Add(New mItem(mat.ID_Material, mat.ID_Almoxarifado, mat.QuantidadeInicial))
                    Next
                End If
            End If
        Next
        Dim item_ As Integer = 1
        For Each element As mItem In mItens
            Dim nAlmo As String = mControl.ControlAlmoxarifado.getElement(element.id_almo).Description
            If nAlmo = almo Then
                Dim nObj As New MaterialObj_Item
                nObj.Description.Text = mControl.ControlMaterial.getElement(element.id).Description
                nObj.Und.Text = mControl.ControlMaterial.getElement(element.id).Und
                nObj.Codigo.Text = mControl.ControlMaterial.getElement(element.id).CodigoCliente
                nObj.FCodigo.Text = mControl.ControlMaterial.getElement(element.id).CodigoFornecedor
                nObj.Fornecedor.Text = mControl.ControlMaterial.getElement(element.id).Fornecedor
                nObj.Qtd.Text = element.qtd.ToString
                nObj.Almo.Text = nAlmo
                nObj.Item.Text = item_.ToString
                nObj.CheckBox1.Checked = True
                nObj.mControl = mControl
                nObj.VerMovBt.Visible = False
                p.Controls.Add(nObj)
                item_ += 1
            End If
        Next
        mControl.ControlAlmoxarifado.Organizar(p)
        mItens.Clear()
    End Sub

End Class
