Imports System.Reflection
Imports VisualizadorAtosDigitais

Public Class VisualizarAtoDigitalTestes

    Private Shared ReadOnly Atos As String = IO.Path.Combine(Pasta, "atos")

    ''' <summary>Raises one of the control's events as the user's action would (OnClick, OnValidated).</summary>
    Private Shared Sub Disparar(ByVal Controle As Control, ByVal Evento As String)
        Controle.GetType().GetMethod(Evento, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing).Invoke(Controle, {EventArgs.Empty})
    End Sub

    ''' <summary>A new main window with the folder typed in "Caminho" and the field left.</summary>
    Private Shared Function Listar(ByVal Diretorio As String) As VisualizarAtoDigital
        Dim Janela As New VisualizarAtoDigital
        Janela.txtDiretorio.Text = Diretorio
        Disparar(Janela.txtDiretorio, "OnValidated")
        Return Janela
    End Function

    Private Shared Sub Selecionar(ByVal Janela As VisualizarAtoDigital, ByVal Arquivo As String)
        For Each Linha As DataGridViewRow In Janela.dgListaArquivos.Rows
            Linha.Selected = CStr(Linha.Cells("NOME_ARQUIVO").Value) = Arquivo
        Next
    End Sub

    <Fact>
    Public Sub InicioCriaJanelaPrincipal()
        Dim Aplicacao = Global.VisualizadorAtosDigitais.My.MyProject.Application
        Dim Membros = BindingFlags.NonPublic Or BindingFlags.Instance
        Aplicacao.GetType().GetMethod("OnCreateMainForm", Membros).Invoke(Aplicacao, Nothing)
        Dim Janela = DirectCast(Aplicacao.GetType().GetProperty("MainForm", Membros).GetValue(Aplicacao), VisualizarAtoDigital)

        Assert.Equal(FormWindowState.Maximized, Janela.WindowState)
        Assert.Equal(7, Janela.imglst.Images.Count)
        Assert.Equal("find_32x32.PNG", Janela.imglst.Images.Keys(4))
        Assert.Equal(8, Janela.dgListaArquivos.Columns.Count)
        Assert.Equal(2, Janela.TabPrincipal.TabPages.Count)
    End Sub

    <Fact>
    Public Sub IconeMostraCertificadoDoAtoSelecionado()
        Dim Janela As VisualizarAtoDigital = Listar(Atos)
        Selecionar(Janela, "aprovado.ATO")
        Assert.Contains(CertificadoDeTeste.Thumbprint, Responder(Sub() Disparar(Janela.imgCertificado, "OnClick")))
    End Sub

End Class
