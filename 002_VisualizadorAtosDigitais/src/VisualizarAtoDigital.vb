' Lists the .ATO files of a chosen folder in dgListaArquivos, checks each one through the
' SEIAtoDigital web service and opens approved files in the AxAcroPDF1 viewer. AbrirArquivo cuts
' the XML section out of a file into StrXMLAtoDigital. ValidarAto sends that field, not a file
' name, and the certificate view parses it, so AbrirArquivo must run on the right file just before
' either. A row's FLAGSTATUS cell is Nothing until checked, then "S" or "N". Only "S" rows reach
' the viewer tab, and reloading the folder resets every row to unchecked.
Imports System.Xml
Imports VisualizadorAtosDigitais.wsSEIAtoDigital
Imports Entidade
Imports System.IO
Public Class VisualizarAtoDigital

    ''' <summary>
    ''' Shared helper whose ExibirCertificadoXML receives the parsed act in
    ''' imgMostrarCertificado_Click.
    ''' </summary>
    Dim cert As New Entidade.CertificadoDigital

    Dim StrMarcaInicioXML As String
    Dim StrMarcaFimXML As String

    ''' <summary>
    ''' XML of the file last passed to AbrirArquivo, or Nothing if extraction failed; every open
    ''' overwrites it.
    ''' </summary>
    Dim StrXMLAtoDigital As String

    Public Sub New()
        InitializeComponent()
        StrMarcaInicioXML = "<?xml"
        StrMarcaFimXML = "</Ato></xml>"
        ' These later assignments replace the first pair, so extraction runs from "<?xml version"
        ' up to and including "</xml>".
        StrMarcaInicioXML = "<?xml version"
        StrMarcaFimXML = "</xml>"
    End Sub

    Private Sub VisualizarArquivo(ByVal StrNomeArquivo As String)
        Try
            ' LoadFile reports failure by returning False rather than throwing, so the failure
            ' becomes an IOException whose message the callers show.
            If Not AxAcroPDF1.LoadFile(StrNomeArquivo.Trim) Then Throw New IOException("Não foi possível abrir o arquivo " & StrNomeArquivo.Trim)
            AxAcroPDF1.gotoNextPage()


        Catch ex As Exception
            ' The callers show the error; VisualizarArquivoLote then stays off the viewer tab.
            Throw
        End Try
    End Sub

    Private Sub ValidarTodos()
        Dim linha As Integer
        Dim StrArquivo As String
        Dim StrNomeAtoDigital As String
        Dim StrNomeTabeliao As String
        Dim StrSelo As String
        Dim StrAleatorio As String
        Try
            For linha = 0 To dgListaArquivos.Rows.Count - 1
                ' Rows that already carry a FLAGSTATUS are skipped, so each file goes to the
                ' service at most once until the grid is rebuilt.
                If IsNothing(dgListaArquivos.Rows(linha).Cells("FLAGSTATUS").Value) Then
                    StrArquivo = CType(dgListaArquivos.Rows(linha).Cells("NOME_ARQUIVO").Value, String)
                    StrNomeAtoDigital = txtDiretorio.Text.Trim() & "\" & StrArquivo
                    ' A read error here leaves the loop, and the outer catch shows it instead of
                    ' the completion message.
                    AbrirArquivo(StrNomeAtoDigital)
                    ' Reset before each call so a failed call leaves empty cells rather than the
                    ' previous file's values.
                    StrNomeTabeliao = ""
                    StrSelo = ""
                    StrAleatorio = ""
                    If ValidarAto(StrNomeAtoDigital, StrNomeTabeliao, StrSelo, StrAleatorio) Then
                        ' Image 5 marks approved and 6 rejected; AtualizarGridLote sets 4 for not
                        ' yet checked.
                        dgListaArquivos.Rows(linha).Cells("STATUS").Value = imglst.Images(5)
                        dgListaArquivos.Rows(linha).Cells("FLAGSTATUS").Value = "S"
                    Else
                        dgListaArquivos.Rows(linha).Cells("STATUS").Value = imglst.Images(6)
                        dgListaArquivos.Rows(linha).Cells("FLAGSTATUS").Value = "N"
                    End If
                    dgListaArquivos.Rows(linha).Cells("TABELIAO").Value = StrNomeTabeliao
                    dgListaArquivos.Rows(linha).Cells("SELO").Value = StrSelo
                    dgListaArquivos.Rows(linha).Cells("ALEATORIO").Value = StrAleatorio
                End If
            Next
            MsgBox("Validação Concluída!" & vbCrLf & vbCrLf & "Verifique a legenda abaixo.", MsgBoxStyle.Information, "Validação")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub VisualizarArquivoLote()
        Try
            If dgListaArquivos.Rows.Count > 0 Then
                If dgListaArquivos.SelectedRows.Count > 0 Then
                    Dim StrArquivo As String = CType(dgListaArquivos.SelectedRows(0).Cells("NOME_ARQUIVO").Value, String)
                    Dim StrNomeAtoDigital As String = txtDiretorio.Text.Trim() & "\" & StrArquivo
                    ' The XML is reloaded even for rows already checked, so StrXMLAtoDigital
                    ' matches the selected row.
                    AbrirArquivo(StrNomeAtoDigital)
                    If IsNothing(dgListaArquivos.SelectedRows(0).Cells("FLAGSTATUS").Value) Then
                        Dim StrNomeTabeliao As String = ""
                        Dim StrSelo As String = ""
                        Dim StrAleatorio As String = ""
                        If ValidarAto(StrNomeAtoDigital, StrNomeTabeliao, StrSelo, StrAleatorio) Then
                            dgListaArquivos.SelectedRows(0).Cells("STATUS").Value = imglst.Images(5)
                            dgListaArquivos.SelectedRows(0).Cells("FLAGSTATUS").Value = "S"
                        Else
                            dgListaArquivos.SelectedRows(0).Cells("STATUS").Value = imglst.Images(6)
                            dgListaArquivos.SelectedRows(0).Cells("FLAGSTATUS").Value = "N"
                        End If
                        dgListaArquivos.SelectedRows(0).Cells("TABELIAO").Value = StrNomeTabeliao
                        dgListaArquivos.SelectedRows(0).Cells("SELO").Value = StrSelo
                        dgListaArquivos.SelectedRows(0).Cells("ALEATORIO").Value = StrAleatorio
                    End If

                    ' Only approved files are shown; a rejected row sends the user back to the
                    ' file list.
                    If dgListaArquivos.SelectedRows(0).Cells("FLAGSTATUS").Value = "S" Then
                        VisualizarArquivo(StrNomeAtoDigital)
                        txtNomeArquivo.Text = StrNomeAtoDigital
                        If Not TabPrincipal.SelectedTab Is TabVisualizar Then
                            TabPrincipal.SelectedTab = TabVisualizar
                        End If
                    Else
                        TabPrincipal.SelectedTab = TabArquivos
                        MsgBox("Arquivo não aprovado na Validação.", MsgBoxStyle.Critical, "Visualizador")
                    End If
                Else
                    TabPrincipal.SelectedTab = TabArquivos
                    MsgBox("Selecione um arquivo para verificação.", MsgBoxStyle.Critical, "Visualizador")
                End If
            Else
                TabPrincipal.SelectedTab = TabArquivos
                MsgBox("Não existe arquivo para verificação.", MsgBoxStyle.Critical, "Visualizador")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Unlike cmdCaminho_Click, the path is copied whatever the dialog result, and the grid is
        ' not rebuilt here.
        FolderBrowserDialog1.ShowDialog()
        txtDiretorio.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub VisualizarAtoDigital_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the image 5 px from the footer's right edge; with a footer 800 px wide and an
        ' image 32 px wide, Left becomes 763.
        imgCertificado.Left = Panel_Rodape.Width - imgCertificado.Width - 5
        imgCertificado.Top = 2
    End Sub

    Private Sub AtualizarGridLote()
        If Not String.IsNullOrEmpty(txtDiretorio.Text.Trim()) Then
            Dim di As DirectoryInfo
            Dim x As Integer
            Dim linha As Integer
            Dim fi As FileInfo
            Dim fiArray() As FileInfo
            Try
                ' Uses the untrimmed text, while file paths elsewhere are built from the trimmed
                ' text.
                di = New DirectoryInfo(txtDiretorio.Text)
                ' Only files ending in .ATO are listed. The old rows are cleared after GetFiles
                ' succeeds, and the catch clears them when it fails.
                fiArray = di.GetFiles("*.ATO")
                dgListaArquivos.Rows.Clear()
                For x = 0 To fiArray.Length - 1
                    fi = fiArray(x)
                    linha = dgListaArquivos.Rows.Add()
                    dgListaArquivos.Rows(linha).Cells("STATUS").Value = imglst.Images(4)
                    dgListaArquivos.Rows(linha).Cells("NOME_ARQUIVO").Value = fi.Name
                    ' Whole kilobytes: 10240 bytes shows "10 Kb", and a 100-byte file shows "0
                    ' Kb".
                    dgListaArquivos.Rows(linha).Cells("TAMANHO").Value = Format(fi.Length / 1024, "###,###,##0") & " Kb"
                    dgListaArquivos.Rows(linha).Cells("DATA").Value = fi.LastWriteTime
                    dgListaArquivos.Rows(linha).Cells("SELO").Value = ""
                    dgListaArquivos.Rows(linha).Cells("ALEATORIO").Value = ""
                    dgListaArquivos.Rows(linha).Cells("TABELIAO").Value = ""
                Next
                ' Preloads the first file's XML only when no XML is held yet, for example on the
                ' first load or after a failed extraction.
                If StrXMLAtoDigital Is Nothing AndAlso dgListaArquivos.Rows.Count > 0 Then
                    AbrirArquivo(txtDiretorio.Text.Trim() & "\" & dgListaArquivos.Rows(0).Cells("NOME_ARQUIVO").Value)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Diretório Não Encontrado")
                dgListaArquivos.Rows.Clear()
            End Try
        End If
    End Sub

    Private Sub txtDiretorio_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiretorio.Validated
        ' Leaving the box rebuilds the grid, which discards every row's validation result.
        AtualizarGridLote()
    End Sub

    Private Sub cmdCaminho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCaminho.Click
        ' A cancelled dialog leaves the folder and grid unchanged.
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtDiretorio.Text = FolderBrowserDialog1.SelectedPath
            AtualizarGridLote()
        End If
    End Sub

    Private Sub dgListaArquivos_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgListaArquivos.CellDoubleClick
        VisualizarArquivoLote()
    End Sub

    Private Sub txtNomeArquivo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNomeArquivo.Validated
        Try
            ' A typed path is opened directly, without the web service validation that grid rows
            ' pass through.
            VisualizarArquivo(txtNomeArquivo.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Validates StrXMLAtoDigital, not pNomeArquivo, so the caller must have just opened the same
    ''' file. The service fills the notary name, seal and random value through the ByRef parameters.
    ''' </summary>
    Private Function ValidarAto(ByVal pNomeArquivo As String, ByRef pNomeTabeliao As String, ByRef pSelo As String, ByRef pAleatorio As String) As Boolean
        Dim Retorno As Boolean = False
        Try
            ' A new proxy is created on each call, and its Url is set from the current Ambiente
            ' setting.
            Dim objAtoDigital As New wsSEIAtoDigital.SEIAtoDigital
            objAtoDigital.Url = obtemEnderecoWEBService()
            Retorno = objAtoDigital.ValidaAtoDigital(StrXMLAtoDigital, pNomeTabeliao, pSelo, pAleatorio)

        Catch ex As Exception
            ' Any failure is shown and the function returns False, so the row is marked rejected.
            MsgBox(ex.Message)
        End Try
        Return Retorno
    End Function

    Private Function obtemEnderecoWEBService() As String
        ' Exact text match: any other Ambiente value, including a misspelling or an empty value,
        ' selects EnderecoWEBServiceP.
        If My.Settings.Ambiente = "Desenvolvimento" Then
            Return My.Settings.EnderecoWEBServiceD
        ElseIf My.Settings.Ambiente = "Homologação" Then
            Return My.Settings.EnderecoWEBServiceH
        Else
            Return My.Settings.EnderecoWEBServiceP
        End If
    End Function

    Private Sub imgMostrarCertificado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgCertificado.Click
        Try

            With cert
                If dgListaArquivos.Rows.Count > 0 Then
                    If dgListaArquivos.SelectedRows.Count > 0 Then
                        Dim objXML As New XmlDocument()
                        ' Whitespace is kept so the parsed document keeps the file's text
                        ' unchanged.
                        objXML.PreserveWhitespace = True
                        ' With no resolver, no external DTD or entity is fetched while parsing.
                        objXML.XmlResolver = Nothing
                        AbrirArquivo(txtDiretorio.Text.Trim() & "\" & dgListaArquivos.SelectedRows(0).Cells("NOME_ARQUIVO").Value)
                        ' If extraction left the field Nothing, LoadXml throws, and the catch
                        ' shows the message. This path does not check the row's validation status.
                        objXML.LoadXml(StrXMLAtoDigital)

                        .ExibirCertificadoXML(objXML)
                    End If
                End If

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdVisualizarArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVisualizarArquivo.Click
        VisualizarArquivoLote()
    End Sub

    Private Sub TabPrincipal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPrincipal.Click
        If dgListaArquivos.Rows.Count > 0 Then
            If dgListaArquivos.SelectedRows.Count > 0 Then
                ' The viewer tab is allowed only for a selected, approved row; in every other case
                ' the selection goes back to the file list.
                If dgListaArquivos.SelectedRows(0).Cells("FLAGSTATUS").Value = "S" Then
                    If TabPrincipal.SelectedTab Is TabVisualizar Then
                        VisualizarArquivoLote()
                    End If
                Else
                    TabPrincipal.SelectedTab = TabArquivos
                End If
            Else
                TabPrincipal.SelectedTab = TabArquivos
            End If
        Else
            TabPrincipal.SelectedTab = TabArquivos
        End If
    End Sub

    Private Sub cmdValidarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValidarTodos.Click
        ValidarTodos()
    End Sub

    Private Sub AbrirArquivo(ByVal pNomeArquivo As String)
        ' The read is outside the Try, so a missing or locked file raises to the caller.
        Dim sr As New StreamReader(pNomeArquivo, System.Text.Encoding.UTF8)
        Dim Buffer As String = sr.ReadToEnd()
        sr.Close()
        sr = Nothing
        Try
            ' If "<?xml version" starts at position 10 and "</xml>" at 110, the length is 110 - 10
            ' + 6 = 106, covering positions 10 to 115 with the end marker included. A missing
            ' start marker makes InStr return 0, which Mid rejects, so the catch leaves the field
            ' Nothing.
            StrXMLAtoDigital = Mid(Buffer, InStr(Buffer, StrMarcaInicioXML), InStr(Buffer, StrMarcaFimXML) - InStr(Buffer, StrMarcaInicioXML) + Len(StrMarcaFimXML))
        Catch ex As Exception
            StrXMLAtoDigital = Nothing
        End Try
    End Sub

End Class
