Imports System.Reflection
Imports VisualizadorAtosDigitais

Public Class VisualizarAtoDigitalTestes

    Private Shared ReadOnly Atos As String = IO.Path.Combine(Pasta, "atos")
    ''' <summary>
    ''' The program's shared settings object; a test that changes a value in it must restore it, as
    ''' the Ambiente test does.
    ''' </summary>
    Private Shared ReadOnly Configuracao As Global.VisualizadorAtosDigitais.My.MySettings = Global.VisualizadorAtosDigitais.My.MySettings.Default

    Shared Sub New()
        ' The web-service stand-in, at the address the program's settings name.
        ServidorSEIAtoDigital.Servidor.Iniciar(New Uri(Configuracao.EnderecoWEBServiceP).GetLeftPart(UriPartial.Authority) & "/")
    End Sub

    ''' <summary>Raises one of the control's events as the user's action would (OnClick, OnValidated, ...).</summary>
    Private Shared Sub Disparar(ByVal Controle As Control, ByVal Evento As String, Optional ByVal Argumento As EventArgs = Nothing)
        ' GetMethod finds the protected method by name, and invoking it runs the handlers the form
        ' wired, with no window or message loop; a misspelt name gives Nothing and fails here.
        Controle.GetType().GetMethod(Evento, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Controle, {If(Argumento, EventArgs.Empty)})
    End Sub

    ''' <summary>A new main window with the folder typed in "Caminho" and the field left.</summary>
    Private Shared Function Listar(ByVal Diretorio As String) As VisualizarAtoDigital
        Dim Janela As New VisualizarAtoDigital
        Janela.txtDiretorio.Text = Diretorio
        Disparar(Janela.txtDiretorio, "OnValidated")
        Return Janela
    End Function

    Private Shared Function Linha(ByVal Janela As VisualizarAtoDigital, ByVal Arquivo As String) As DataGridViewRow
        ' Single fails the test if no row, or more than one row, has that name.
        Return Janela.dgListaArquivos.Rows.Cast(Of DataGridViewRow)().Single(Function(L) CStr(L.Cells("NOME_ARQUIVO").Value) = Arquivo)
    End Function

    Private Shared Sub Selecionar(ByVal Janela As VisualizarAtoDigital, ByVal Arquivo As String)
        For Each L As DataGridViewRow In Janela.dgListaArquivos.Rows
            ' Every row is set, so only the named row stays selected. Nothing selects no row
            ' unless a row's name is empty, since VB compares Nothing equal to an empty string.
            L.Selected = CStr(L.Cells("NOME_ARQUIVO").Value) = Arquivo
        Next
    End Sub

    <Fact>
    Public Sub InicioCriaJanelaPrincipal()
        Dim Aplicacao = Global.VisualizadorAtosDigitais.My.MyProject.Application
        Dim Membros = BindingFlags.NonPublic Or BindingFlags.Instance
        ' OnCreateMainForm is the step the application framework runs at start-up to build the
        ' main window; MainForm is then read back through reflection.
        Aplicacao.GetType().GetMethod("OnCreateMainForm", Membros).Invoke(Aplicacao, Nothing)
        Dim Janela = DirectCast(Aplicacao.GetType().GetProperty("MainForm", Membros).GetValue(Aplicacao), VisualizarAtoDigital)

        Assert.Equal(FormWindowState.Maximized, Janela.WindowState)
        ' These counts, and the key at index 4, pin the designer's layout.
        Assert.Equal(7, Janela.imglst.Images.Count)
        Assert.Equal("find_32x32.PNG", Janela.imglst.Images.Keys(4))
        Assert.Equal(8, Janela.dgListaArquivos.Columns.Count)
        Assert.Equal(2, Janela.TabPrincipal.TabPages.Count)
    End Sub

    <Fact>
    Public Sub ListaOsAtosDaPasta()
        Dim Janela As VisualizarAtoDigital = Listar(Atos)
        Dim Nomes = Janela.dgListaArquivos.Rows.Cast(Of DataGridViewRow)().Select(Function(L) CStr(L.Cells("NOME_ARQUIVO").Value)).OrderBy(Function(N) N)
        Dim Aprovado As DataGridViewRow = Linha(Janela, "aprovado.ATO")

        Assert.Equal({"alterado.ATO", "aprovado.ATO", "sem_xml.ATO"}, Nomes)
        ' Listing alone doesn't validate: the approval flag stays empty until a validation runs.
        Assert.Null(Aprovado.Cells("FLAGSTATUS").Value)
        Assert.NotNull(Aprovado.Cells("STATUS").Value)
        Assert.Equal(New IO.FileInfo(IO.Path.Combine(Atos, "aprovado.ATO")).LastWriteTime, Aprovado.Cells("DATA").Value)
        Assert.Equal("3 Kb", Aprovado.Cells("TAMANHO").Value)
    End Sub

    <Fact>
    Public Sub PastaInexistenteAvisaEEsvaziaALista()
        Dim Janela As VisualizarAtoDigital = Listar(Atos)
        Janela.txtDiretorio.Text = IO.Path.Combine(Atos, "nao_existe")
        Assert.Contains("Diretório Não Encontrado", Responder(Sub() Disparar(Janela.txtDiretorio, "OnValidated")))
        ' The grid is emptied, not left with the rows of the folder listed before.
        Assert.Equal(0, Janela.dgListaArquivos.Rows.Count)
    End Sub

    <Fact>
    Public Sub ValidarTodosMarcaCadaAto()
        Dim Janela As VisualizarAtoDigital = Listar(Atos)
        Assert.Contains("Validação Concluída!", Responder(Sub() Disparar(Janela.cmdValidarTodos, "OnClick")))

        Dim Aprovado As DataGridViewRow = Linha(Janela, "aprovado.ATO")
        Assert.Equal("S", Aprovado.Cells("FLAGSTATUS").Value)
        Assert.Equal("Tabelião de Teste", Aprovado.Cells("TABELIAO").Value)
        Assert.Equal("EAAA00001", Aprovado.Cells("SELO").Value)
        Assert.Equal("XYZ", Aprovado.Cells("ALEATORIO").Value)
        ' One changed after signing, one with no XML inside.
        For Each Recusado As String In {"alterado.ATO", "sem_xml.ATO"}
            ' N marks a refused act, whose seal cell gets the empty value the server returns.
            Assert.Equal("N", Linha(Janela, Recusado).Cells("FLAGSTATUS").Value)
            Assert.Equal("", Linha(Janela, Recusado).Cells("SELO").Value)
        Next
    End Sub

    <Fact>
    Public Sub ValidarEVisualizarEDuploCliqueAbremAtoAprovado()
        ' Both ways of opening are tried, each on a fresh window: the view button, and a
        ' double-click on column 2 of the act's row.
        For Each Abrir As Action(Of VisualizarAtoDigital) In {
                Sub(J As VisualizarAtoDigital) Disparar(J.cmdVisualizarArquivo, "OnClick"),
                Sub(J As VisualizarAtoDigital) Disparar(J.dgListaArquivos, "OnCellDoubleClick", New DataGridViewCellEventArgs(2, Linha(J, "aprovado.ATO").Index))}
            Dim Janela As VisualizarAtoDigital = Listar(Atos)
            Selecionar(Janela, "aprovado.ATO")
            ' No window opens, yet the flag below is S with no validation run first, so opening
            ' validates the act.
            Assert.Equal("", Responder(Sub() Abrir(Janela)))

            Assert.Equal("S", Linha(Janela, "aprovado.ATO").Cells("FLAGSTATUS").Value)
            Assert.Same(Janela.TabVisualizar, Janela.TabPrincipal.SelectedTab)
            Assert.EndsWith("\aprovado.ATO", Janela.txtNomeArquivo.Text)
            Assert.Contains("\aprovado.ATO" & vbCrLf & "Página 1 de 1", Janela.AxAcroPDF1.Text)
        Next
    End Sub

    <Fact>
    Public Sub AtoRecusadoNaoAbre()
        Dim Janela As VisualizarAtoDigital = Listar(Atos)
        Selecionar(Janela, "alterado.ATO")
        Assert.Contains("Arquivo não aprovado na Validação.", Responder(Sub() Disparar(Janela.cmdVisualizarArquivo, "OnClick")))
        ' A refused act leaves the file list tab selected and nothing loaded in the viewer.
        Assert.Same(Janela.TabArquivos, Janela.TabPrincipal.SelectedTab)
        Assert.Equal("", Janela.AxAcroPDF1.Text)
    End Sub

    <Fact>
    Public Sub ListaVaziaOuSemSelecaoAvisa()
        Dim Vazia As String = NovaPastaTemporaria()
        Dim Janela As VisualizarAtoDigital = Listar(Vazia)
        ' The folder was already listed while empty, so the click below sees an empty grid.
        IO.Directory.Delete(Vazia)
        Assert.Contains("Não existe arquivo para verificação.", Responder(Sub() Disparar(Janela.cmdVisualizarArquivo, "OnClick")))

        Janela = Listar(Atos)
        Selecionar(Janela, Nothing)
        Assert.Contains("Selecione um arquivo para verificação.", Responder(Sub() Disparar(Janela.cmdVisualizarArquivo, "OnClick")))
    End Sub

    <Fact>
    Public Sub AbaDoVisualizadorSoFicaComAtoAprovado()
        Dim Janela As VisualizarAtoDigital = Listar(Atos)
        Responder(Sub() Disparar(Janela.cmdValidarTodos, "OnClick"))
        For Each Caso In {("alterado.ATO", Janela.TabArquivos), ("aprovado.ATO", Janela.TabVisualizar)}
            Selecionar(Janela, Caso.Item1)
            Janela.TabPrincipal.SelectedTab = Janela.TabVisualizar
            ' A refused act sends the viewer tab back to the file list; an approved one stays
            ' there and is loaded.
            Responder(Sub() Disparar(Janela.TabPrincipal, "OnClick"))
            Assert.Same(Caso.Item2, Janela.TabPrincipal.SelectedTab)
        Next
        Assert.Contains("\aprovado.ATO", Janela.AxAcroPDF1.Text)
    End Sub

    <Fact>
    Public Sub CaminhoDigitadoNoCampoDoVisualizadorAbre()
        Dim Janela As New VisualizarAtoDigital
        Janela.txtNomeArquivo.Text = Atos & "\aprovado.ATO"
        ' Leaving the viewer's own path field loads the act directly, with no folder listed.
        Disparar(Janela.txtNomeArquivo, "OnValidated")
        Assert.Contains(Atos & "\aprovado.ATO", Janela.AxAcroPDF1.Text)
    End Sub

    <Fact>
    Public Sub AmbienteEscolheOEnderecoDoServico()
        Dim Janela As New VisualizarAtoDigital
        Dim Metodo As MethodInfo = GetType(VisualizarAtoDigital).GetMethod("obtemEnderecoWEBService", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim Anterior As String = Configuracao.Ambiente
        Try
            For Each Caso In {("Desenvolvimento", Configuracao.EnderecoWEBServiceD), ("Homologação", Configuracao.EnderecoWEBServiceH), ("Outro", Configuracao.EnderecoWEBServiceP)}
                ' Set by name with no save; Finally restores the value so later tests keep the
                ' production address.
                Configuracao("Ambiente") = Caso.Item1
                Dim Endereco As String = CStr(Metodo.Invoke(Janela, Nothing))
                Assert.Equal(Caso.Item2, Endereco)
                Assert.Equal("localhost", New Uri(Endereco).Host)
            Next
        Finally
            Configuracao("Ambiente") = Anterior
        End Try
        ' The three addresses must differ, or a wrong pick above could still match.
        Assert.Equal(3, {Configuracao.EnderecoWEBServiceD, Configuracao.EnderecoWEBServiceH, Configuracao.EnderecoWEBServiceP}.Distinct().Count())
    End Sub

    <Fact>
    Public Sub IconeMostraCertificadoDoAtoSelecionado()
        Dim Janela As VisualizarAtoDigital = Listar(Atos)
        Selecionar(Janela, "aprovado.ATO")
        ' The icon shows the selected act's signer certificate, and the test thumbprint in its
        ' window's text shows that this certificate signed aprovado.ATO.
        Assert.Contains(CertificadoDeTeste.Thumbprint, Responder(Sub() Disparar(Janela.imgCertificado, "OnClick")))
    End Sub

End Class
