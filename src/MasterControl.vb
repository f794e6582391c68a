Imports System.IO

''' <summary>
''' Holds every register of the program and saves or loads them all to or from one binary file.
''' </summary>
Public Class MasterControl
    ''' <summary>
    ''' Each register gets this MasterControl, so its records can resolve IDs through other
    ''' registers. For example, AplicClass turns its warehouse and equipment IDs into names through
    ''' ControlAlmoxarifado and ControlTipoEquipamento.
    ''' </summary>
    Public ReadOnly ControlUnidade As New BaseClassControl("Unidade", Me)
    Public ReadOnly ControlCodigoCliente As New BaseClassControl("Código Cliente", Me)
    Public ReadOnly ControlFornecedor As New BaseClassControl("Fornecedor", Me)
    Public ReadOnly ControlAlmoxarifado As New BaseClassControl("Almoxarifado", Me)
    Public ReadOnly ControlTipoEquipamento As New BaseClassControl("Tipo de Equipamento", Me)
    ''' <summary>
    ''' Material, lot and operation registers come after the simple lists they refer to. SaveToFile
    ''' and ReadFromFile repeat this declaration order.
    ''' </summary>
    Public ReadOnly ControlMaterial As New MaterialClassControl("Material", Me)
    Public ReadOnly ControlMaterial_Item As New MaterialItemClassControl("Lote de Material", Me)
    Public ReadOnly ControlEntradaMaterial As New EntradaClassControl("Entrada de Material", Me)
    Public ReadOnly ControlMovimentMaterial As New MovimentClassControl("Movimentação de Material", Me)
    Public ReadOnly ControlAplicMaterial As New AplicMatClassControl("Aplicação de Material", Me)

    ''' <summary>
    ''' The file that Save writes: the base file until another one is opened or saved as.
    ''' </summary>
    Private _fileName As String = "default.bin"

    ''' <summary>
    ''' Writes every register in this fixed order; ReadFromFile reads them back in the same order.
    ''' </summary>
    Public Sub SaveToFile(ByVal fileName As String)
        ' File.Create empties an existing file, so the whole base is rewritten on each save. If a
        ' Write throws, the Using block still closes the stream and the exception leaves before
        ' _fileName is updated.
        Using writer As New BinaryWriter(File.Create(fileName))
            ControlUnidade.Write(writer)
            ControlCodigoCliente.Write(writer)
            ControlFornecedor.Write(writer)
            ControlAlmoxarifado.Write(writer)
            ControlTipoEquipamento.Write(writer)
            ControlMaterial.Write(writer)
            ControlMaterial_Item.Write(writer)
            ControlEntradaMaterial.Write(writer)
            ControlMovimentMaterial.Write(writer)
            ControlAplicMaterial.Write(writer)
        End Using
        ' This is set only after every register was written. That is how Salvar Como makes later
        ' Salvar calls keep writing to the chosen file.
        _fileName = fileName
    End Sub

    Public Function ReadFromFile(ByVal fileName As String) As Boolean
        Try
            ' Each Read expects exactly the bytes its register's Write produced, in this order. A
            ' file that does not match makes a Read throw, and the Catch turns that into False.
            Using reader As New BinaryReader(File.OpenRead(fileName))
                ControlUnidade.Read(reader)
                ControlCodigoCliente.Read(reader)
                ControlFornecedor.Read(reader)
                ControlAlmoxarifado.Read(reader)
                ControlTipoEquipamento.Read(reader)
                ControlMaterial.Read(reader)
                ControlMaterial_Item.Read(reader)
                ControlEntradaMaterial.Read(reader)
                ControlMovimentMaterial.Read(reader)
                ControlAplicMaterial.Read(reader)
            End Using
        Catch ex As Exception
            ' On failure _fileName keeps its earlier value, so a later Save does not write to the
            ' file that failed to load.
            Return False
        End Try
        _fileName = fileName
        Return True
    End Function

    Public Sub Save()
        SaveToFile(_fileName)
    End Sub

    Public Sub Open()
        Dim dialog As New OpenFileDialog
        dialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        ' Main is the default form instance and serves as the dialog's owner. Cancelling the
        ' dialog leaves every register and _fileName as they were.
        If dialog.ShowDialog(Main) = DialogResult.OK Then
            ' Only a failed read shows a message here; a successful open shows none from this
            ' method.
            If Not ReadFromFile(dialog.FileName) Then MsgBox("Ops. Arquivo Base não foi Carregado!")
        End If
    End Sub
End Class
