Imports System.Reflection
Imports VisualizadorAtosDigitais

Public Class VisualizarAtoDigitalTestes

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

End Class
