' Shows a dialog listing every warehouse as a checkbox, then opens a GForm child window of Main
' that lists per-material stock totals for each checked warehouse. The export handler, attached to
' each new GForm, writes that form's rows to a semicolon-separated CSV file. mControl must be set
' before the dialog loads, because Load and AutoCheck read all their lists through it.
Imports System.IO
Public Class SelectEstoque
    Public mControl As MasterControl
    ''' <summary>
    ''' Accumulates one total quantity per pair of material id and warehouse id.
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
    Private Sub SelectEstoque_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Panel1.Controls.Clear()
        For Each i As BaseClass In mControl.ControlAlmoxarifado.Lista
            Dim cb As New CheckBox()
            ' The checkbox caption is the warehouse description; AutoCheck later matches
            ' warehouses by this exact text.
            cb.Text = i.Description
            cb.AutoSize = True
            Me.Panel1.Controls.Add(cb)
        Next
        mControl.ControlAlmoxarifado.Organizar(Me.Panel1)
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Assumes Panel1 holds only CheckBoxes, otherwise the typed loop cast fails.
        For Each cb As CheckBox In Me.Panel1.Controls
            If cb.Checked = False Then
                cb.Checked = True
            End If
        Next cb
    End Sub

    Public Sub GFormExportar(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The form is resolved late-bound through the sender's Owner, so it finds whichever GForm
        ' raised the click.
        Dim form As Hyper.GForm = sender.Owner.FindForm
        Dim objSFD As New SaveFileDialog()
        objSFD.Filter = "CSV Files (*.csv)|*.csv|All Files (*.*)|*.*"

        If objSFD.ShowDialog(Main) = Windows.Forms.DialogResult.OK Then

            Dim strFilePath As String = objSFD.FileName
            ' The writer below opens in append mode, so deleting first makes the export start from
            ' an empty file.
            If System.IO.File.Exists(strFilePath) = True Then
                System.IO.File.Delete(strFilePath)
            End If

            Dim sw As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strFilePath, True)
            sw.WriteLine("Codigo Cliente;Código Fornecedor;Descrição;Fornecedor;Quantidade;Unidade;Almoxarifado;")
            ' Every control in the form's Panel1 must be a MaterialObj_Item for this cast to
            ' succeed.
            For Each i As MaterialObj_Item In form.Panel1.Controls
                sw.WriteLine(i.Codigo.Text + ";" + i.FCodigo.Text + ";" + i.Description.Text + ";" + i.Fornecedor.Text + ";" + i.Qtd.Text + ";" + i.Und.Text + ";" + i.Almo.Text + ";")
            Next
            sw.Close()
            MsgBox("Exportado!")
            System.Diagnostics.Process.Start(strFilePath)
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim form As New GForm()
        form.MdiParent = Main
        form.Text = "Estoque por Almoxarifado"
        ' The handler is attached to this GForm instance, which is how GFormExportar later reaches
        ' these rows.
        AddHandler form.btExportar.Click, AddressOf GFormExportar

        ' The header is filled before rows are added for the checked warehouses.
        mControl.ControlMaterial_Item.Header(form.Header)
        For Each cb As CheckBox In Me.Panel1.Controls
            If cb.Checked Then
                ' Warehouses are appended one after another into the same panel.
                Me.AutoCheck(form.Panel1, cb.Text)
            End If
        Next
        form.Show()
        Me.Close()
    End Sub

    Public Sub AutoCheck(ByVal p As Panel, ByVal almo As String)
        Dim Lista As New List(Of mItem)

        ' Merges entries by material and warehouse: entries (5, 2, 3) and (5, 2, 4) become one
        ' mItem with qty 7.
        For Each i As MaterialItemClass In mControl.ControlMaterial_Item.Lista
            Dim b = True
            For Each c As mItem In Lista
                If c.id = i.ID_Material And c.id_almo = i.ID_Almoxarifado Then
                    c.qtd += i.Quantidade
                    b = False
                End If
            Next
            If b = True Then
                Lista.Add(New mItem(i.ID_Material, i.ID_Almoxarifado, i.Quantidade))
            End If
        Next

        ' Numbering restarts at 1 on each call, so each checked warehouse's rows are numbered
        ' independently.
        Dim cont As Integer = 1
        For Each c As mItem In Lista
            Dim nAlmo As String = mControl.ControlAlmoxarifado.getElement(c.id_almo).Description
            ' Matching is by description, so two warehouses sharing a description both pass this
            ' test.
            If nAlmo = almo Then
                Dim nObj As New MaterialObj_Item
                nObj.Description.Text = mControl.ControlMaterial.getElement(c.id).Description
                nObj.Und.Text = mControl.ControlMaterial.getElement(c.id).Und
                nObj.Codigo.Text = mControl.ControlMaterial.getElement(c.id).CodigoCliente
                nObj.FCodigo.Text = mControl.ControlMaterial.getElement(c.id).CodigoFornecedor
                nObj.Fornecedor.Text = mControl.ControlMaterial.getElement(c.id).Fornecedor
                nObj.Qtd.Text = c.qtd.ToString
                nObj.Almo.Text = nAlmo
                nObj.Item.Text = cont.ToString
                nObj.CheckBox1.Checked = True
                nObj.mControl = Me.mControl
                nObj.VerMovBt.Visible = False
                p.Controls.Add(nObj)
                cont += 1
            End If
        Next c

        ' Layout runs once after all rows for this warehouse are added.
        mControl.ControlAlmoxarifado.Organizar(p)
        Lista.Clear()
    End Sub
End Class
