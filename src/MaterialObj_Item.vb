''' <summary>
''' A user control that shows one material row. On load it locks the read-only fields and lines up
''' every child control at the same height. Picking a description fills in the supplier, codes and
''' unit from the material lookup held by mControl. A checkbox toggles editing, and two buttons hand
''' the row off to the movement controllers. mControl must be assigned before any description is
''' picked or any button is clicked.
''' </summary>
Public Class MaterialObj_Item
    Public mControl As MasterControl

    Private Sub MaterialObj_Item_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Item.Enabled = False
        Codigo.Enabled = False
        FCodigo.Enabled = False
        Und.Enabled = False
        Fornecedor.Enabled = False

        Item.TextAlign = HorizontalAlignment.Center

        Me.BorderStyle = BorderStyle.FixedSingle
        For Each c As Control In Me.Controls
            ' Only Y is reset to 3, so the designer's X positions are kept and every control sits
            ' in one row.
            c.Location = New Point(c.Location.X, 3)
        Next
    End Sub

    Private Sub Description_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Description.SelectedIndexChanged
        ' Each of the four fields comes from a separate getElement lookup keyed by the selected
        ' description text.
        Fornecedor.Text = mControl.ControlMaterial.getElement(sender.Text).Fornecedor
        Codigo.Text = mControl.ControlMaterial.getElement(sender.Text).CodigoCliente
        FCodigo.Text = mControl.ControlMaterial.getElement(sender.Text).CodigoFornecedor
        Und.Text = mControl.ControlMaterial.getElement(sender.Text).Und
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Each state is flipped rather than set from CheckBox1.Checked, so these fields match the
        ' box only while every change goes through this handler.
        Qtd.Enabled = Not Qtd.Enabled
        Description.Enabled = Not Description.Enabled
        Almo.Enabled = Not Almo.Enabled
    End Sub

    Private Sub MovimentarMaterialToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MovBt.Click
        mControl.ControlMovimentMaterial.AddForm(Description.Text, Almo.Text)
    End Sub

    Private Sub VerificarMovimentaçõesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerMovBt.Click
        ' Item.Text must parse as an integer, because Convert.ToInt32 raises an exception on empty
        ' or non-numeric text.
        mControl.ControlMaterial_Item.getElement(Convert.ToInt32(Item.Text)).ShowMoviments()
    End Sub
End Class
