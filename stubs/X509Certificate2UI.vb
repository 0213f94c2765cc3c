' Stand-in for System.Security.Cryptography.X509Certificates.X509Certificate2UI, Windows' certificate
' dialogs, which Mono leaves unimplemented. Compiled into Entidade off Windows, where the compiler
' prefers it to the framework's type. Plain dialogs: one shows a certificate, one lets the user pick one.

Namespace Global.System.Security.Cryptography.X509Certificates

    Friend NotInheritable Class X509Certificate2UI

        ''' <summary>
        ''' Shows only these five fields in a text box, whereas the Windows dialog shows the full
        ''' certificate with its chain and extensions.
        ''' </summary>
        Public Shared Sub DisplayCertificate(ByVal certificate As X509Certificate2)
            Dim Texto As String = String.Join(vbCrLf, New String() {
                "Emitido para: " & certificate.Subject,
                "Emitido por: " & certificate.Issuer,
                "Válido de " & certificate.NotBefore.ToString() & " a " & certificate.NotAfter.ToString(),
                "Número de série: " & certificate.SerialNumber,
                "Impressão digital: " & certificate.Thumbprint})
            Using Janela As Form = NovaJanela("Certificado")
                Janela.Controls.Add(New TextBox With {.Text = Texto, .Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill})
                Janela.ShowDialog()
            End Using
        End Sub

        ''' <summary>
        ''' selectionFlag is ignored here: at most one certificate comes back, even for
        ''' MultiSelection, which lets the user pick several in the Windows dialog.
        ''' </summary>
        Public Shared Function SelectFromCollection(ByVal certificates As X509Certificate2Collection, ByVal title As String, ByVal message As String, ByVal selectionFlag As X509SelectionFlag) As X509Certificate2Collection
            Dim Escolhidos As New X509Certificate2Collection
            Using Janela As Form = NovaJanela(title)
                Dim Lista As New ListBox With {.Dock = DockStyle.Fill}
                For Each Certificado As X509Certificate2 In certificates
                    Lista.Items.Add(Certificado.Subject & " (" & Certificado.Thumbprint & ")")
                Next
                If Lista.Items.Count > 0 Then Lista.SelectedIndex = 0
                Janela.Controls.Add(Lista)
                Janela.Controls.Add(New Label With {.Text = message, .Dock = DockStyle.Top})
                If Janela.ShowDialog() = DialogResult.OK AndAlso Lista.SelectedIndex >= 0 Then
                    Escolhidos.Add(certificates(Lista.SelectedIndex))
                End If
            End Using
            Return Escolhidos
        End Function

        Private Shared Function NovaJanela(ByVal Titulo As String) As Form
            Dim Janela As New Form With {.Text = Titulo, .Width = 560, .Height = 260, .StartPosition = FormStartPosition.CenterScreen}
            Dim Botoes As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
            Dim Cancelar As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}
            Dim Ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            Botoes.Controls.AddRange(New Control() {Cancelar, Ok})
            Janela.Controls.Add(Botoes)
            Janela.AcceptButton = Ok
            Janela.CancelButton = Cancelar
            Return Janela
        End Function

    End Class

End Namespace
