' Example of the library: hashes the XML file named on the command line, signs its Ato element with a
' certificate chosen from the user's store, checks the signature and shows the signer's certificate.
Module Exemplo

    Sub Main(ByVal Argumentos() As String)
        If Argumentos.Length = 0 Then
            Console.WriteLine("Uso: mono Exemplo.exe ARQUIVO.xml [ARQUIVO_ASSINADO.xml]")
            Return
        End If
        Dim Arquivo As String = Argumentos(0)
        Dim Destino As String = If(Argumentos.Length > 1, Argumentos(1), Arquivo)
        Dim Certificado As New Entidade.CertificadoDigital

        Console.WriteLine("Hash(CaminhoArquivo): " & Certificado.ByteToString(Certificado.Hash(Arquivo)))
        Console.WriteLine("Hash(StringToByte(texto)): " & Certificado.ByteToString(Certificado.Hash(Certificado.StringToByte(IO.File.ReadAllText(Arquivo)))))

        Certificado.AssinarXML(Arquivo, Destino)
        Console.WriteLine("AssinarXML: assinado em " & Destino)
        Console.WriteLine("ValidarAssinaturaXML: " & Certificado.ValidarAssinaturaXML(Destino))
        Console.WriteLine("ValidarAssinaturaXML_AtoDigital: " & Certificado.ValidarAssinaturaXML_AtoDigital(IO.File.ReadAllText(Destino)))

        Dim Documento As New Xml.XmlDocument With {.PreserveWhitespace = True}
        Documento.Load(Destino)
        Certificado.ExibirCertificadoXML(Documento)
        Console.WriteLine("ExibirCertificadoXML: certificado exibido")
    End Sub

End Module
