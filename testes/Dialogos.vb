Imports System.Reflection

' The tests share one display and Application.OpenForms: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the modal windows (message boxes, certificate dialogs) that a test's action opens, so that
''' no test waits for ever.
''' </summary>
Friend Module Dialogos

    Friend ReadOnly Pasta As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dados")
    Friend ReadOnly CertificadoDeTeste As New Security.Cryptography.X509Certificates.X509Certificate2(IO.Path.Combine(Pasta, "tabeliao.pfx"), "teste")

    ''' <summary>A new empty folder under the system's temporary folder.</summary>
    Friend Function NovaPastaTemporaria() As String
        Return IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
    End Function

    ''' <summary>Runs Acao; each modal window it opens goes to Resposta, or is closed. Returns the windows' texts.</summary>
    Friend Function Responder(ByVal Acao As Action, Optional ByVal Resposta As Action(Of Form) = Nothing) As String
        Dim Textos As New Text.StringBuilder
        Dim Relogio As New Timer With {.Interval = 100}
        AddHandler Relogio.Tick, Sub()
                                     For Each Janela As Form In Application.OpenForms.OfType(Of Form)().Where(Function(F) F.Modal AndAlso F.Visible).ToList()
                                         Textos.AppendLine(TextoDe(Janela))
                                         If Resposta Is Nothing Then Janela.Close() Else Resposta(Janela)
                                     Next
                                 End Sub
        Relogio.Start()
        Try
            Acao()
        Finally
            Relogio.Dispose()
        End Try
        Return Textos.ToString()
    End Function

    ''' <summary>Picks the test certificate in the certificate choice dialog.</summary>
    Friend Sub EscolherCertificadoDeTeste(ByVal Janela As Form)
        Dim Lista As ListBox = Janela.Controls.OfType(Of ListBox)().Single()
        Lista.SelectedIndex = Lista.Items.Cast(Of String)().ToList().FindIndex(Function(Item) Item.Contains(CertificadoDeTeste.Thumbprint))
        Janela.AcceptButton.PerformClick()
    End Sub

    Private Function TextoDe(ByVal Controle As Control) As String
        ' Mono's message box draws its text itself and keeps it in this field.
        Dim Campo As FieldInfo = Controle.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim Texto As String = Controle.Text & " " & If(Campo Is Nothing, "", CStr(Campo.GetValue(Controle)))
        For Each Filho As Control In Controle.Controls
            Texto &= " " & TextoDe(Filho)
        Next
        Return Texto
    End Function

End Module
