''' <summary>
''' A user control that shows stacked UserControl1 rows for one material in Panel1, grows its own
''' height to fit them, and writes the sum of multiple times count over all rows to Total_Label.
''' Editing MatDescription calls Resend, which looks up the material's code and unit and copies the
''' unit into every row. When entradaType is False, Resend also calls AutoCheck, which rebuilds the
''' rows from the material items of AlmoxarifadoOrigem. Organizar re-stacks the rows, recomputes the
''' total and clicks btAtualizar, so each rebuild ends with a refresh. mControle must be assigned
''' before MatDescription changes, because every lookup goes through it.
''' </summary>
Public Class EntradaItemObj
    Public mControle As MasterControl
    ''' <summary>
    ''' Groups material items that share a material id and a quantity multiple; qtd counts the items
    ''' in the group, starting at 1 for the item that created it.
    ''' </summary>
    Private Class mItem

        Public id_mat As Integer = 0
        Public multiplo As Integer = 0
        Public qtd As Integer = 0
        Public Sub New(ByVal id As Integer, ByVal mul As Integer)
            id_mat = id
            multiplo = mul
            qtd = 1
        End Sub

    End Class
    Public entradaType As Boolean = True
    Public AlmoxarifadoOrigem As String

    Private Sub EntradaItemObj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        ' The click handler runs only while AddBt2 is enabled, so a row is added on load only in
        ' that case.
        If AddBt2.Enabled Then AddBt2.PerformClick()
        If entradaType = True Then
            AddBt2.Enabled = True
        End If
        Organizar()
        btAtualizar.PerformClick()

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBt2.Click
        Dim myobj As New UserControl1()
        myobj.Father = Me
        myobj.Unidade.Text = UndText.Text
        Panel1.Controls.Add(myobj)
        Dim sum As Integer = 0
        ' Every row is spaced by the new row's height plus 2, so a row height of 25 gives tops of
        ' 0, 27 and 54.
        For Each c As Windows.Forms.Control In Panel1.Controls
            c.Location = New Point(c.Location.X, sum)
            sum = sum + myobj.Height + 2

        Next
        Me.Size = New Size(Me.Width, sum + 30)
        btAtualizar.PerformClick()


    End Sub
    Public Sub Resend()

        Try
            CodText.Text = mControle.ControlMaterial.getElement(MatDescription.Text).CodigoCliente
        Catch ex As Exception

        End Try

        Try
            UndText.Text = mControle.ControlMaterial.getElement(MatDescription.Text).Und
            For Each ctrl As UserControl1 In Panel1.Controls

                ctrl.Unidade.Text = UndText.Text
            Next

        Catch ex As Exception

        End Try

        If entradaType = False Then

            AutoCheck()

        End If
        Organizar()


    End Sub
    Private Sub MatDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MatDescription.TextChanged

        Resend()

    End Sub
    'Essa funçaõ serve para auto preencher os Items de entrada que vieram de Almoxarifado no
    'Momento do Loop For auxiliar procurar em Panel1.Controls e somas Todos os Itens para Finalizar
    Public Sub AutoCheck()
        Dim listam As New List(Of mItem)
        For Each i As MaterialItemClass In mControle.ControlMaterial_Item.Lista

            If i.Almoxarifado = AlmoxarifadoOrigem Then
                Dim novoGrupo As Boolean = True
                For Each grupo As mItem In listam
                    ' For items (5, 10), (5, 10) and (5, 20) this builds the groups (5, 10, qtd 2)
                    ' and (5, 20, qtd 1).
                    If grupo.id_mat = i.ID_Material And grupo.multiplo = i.Quantidade Then


                        grupo.qtd += 1
                        novoGrupo = False
                    End If

                Next

                If novoGrupo = True Then
                    listam.Add(New mItem(i.ID_Material, i.Quantidade))
                End If
            End If
        Next


        ' Earlier rows, including manual ones, are discarded and only the groups matching the
        ' selected material are shown.
        Panel1.Controls.Clear()
        Dim idm As Integer = 0

        Try
            ' If the lookup fails, idm stays 0 and only groups with material id 0 are shown.
            idm = mControle.ControlMaterial.getElement(MatDescription.Text).ID
        Catch ex As Exception

        End Try

        For Each im As mItem In listam
            If im.id_mat = idm Then
                If im.multiplo > 0 Then


                    Dim myobj As New UserControl1()
                    myobj.Father = Me

                    myobj.multiploEmbalagem.Enabled = False
                    myobj.multiploEmbalagem.Text = im.multiplo.ToString

                    ' The choices run from 0 to qtd inclusive, so qtd 2 offers 0, 1 and 2, and the
                    ' row starts at the full count.
                    For n As Integer = 0 To im.qtd
                        myobj.qtdPalhetes.Items.Add(n.ToString)

                    Next
                    myobj.Unidade.Text = UndText.Text

                    myobj.qtdPalhetes.Text = im.qtd.ToString
                    Panel1.Controls.Add(myobj)


                End If

            End If

        Next
        Dim sum As Integer = 0
        For Each c As Windows.Forms.Control In Panel1.Controls
            c.Location = New Point(c.Location.X, sum)
            sum = sum + 27

        Next
        Me.Size = New Size(Me.Width, sum + 30)

        Organizar()

        listam.Clear()

    End Sub
    Public Sub SomarTotal()
        Dim sum As Integer = 0
        For Each c As UserControl1 In Panel1.Controls
            Dim value As Integer = 0
            Dim UnPalhete As Integer = 0
            Try
                ' value is assigned before the count is parsed, so if either text fails to parse,
                ' the row adds 0 to the sum; multiple 10 with count 3 adds 30.
                value = Convert.ToInt32(c.multiploEmbalagem.Text)
                UnPalhete = Convert.ToInt32(c.qtdPalhetes.Text)
            Catch ex As Exception


            End Try

            sum = sum + (value * UnPalhete)
        Next
        Total_Label.Text = sum.ToString
    End Sub
    Public Sub Organizar()
        Dim sum As Integer = 0
        For Each c As Windows.Forms.Control In Panel1.Controls
            c.Location = New Point(c.Location.X, sum)
            sum = sum + 27

        Next
        ' Rows use a fixed pitch of 27 pixels, and 30 extra pixels are left below the last row.
        Me.Size = New Size(Me.Width, sum + 30)
        SomarTotal()
        btAtualizar.PerformClick()

    End Sub
End Class
