Imports System.Security.Cryptography
Imports Entidade

''' <summary>
''' xUnit makes a new instance for each test and disposes it afterwards, so every test gets its own
''' temporary folder, which Dispose removes with its files.
''' </summary>
Public Class CertificadoDigitalTestes
    Implements IDisposable

    Private ReadOnly Certificado As New CertificadoDigital
    Private ReadOnly Temporaria As String = NovaPastaTemporaria()

    ''' <summary>
    ''' Each call rewrites the same ato.xml in the test's folder with an unsigned act whose Ato
    ''' element holds the Selo that later tests alter.
    ''' </summary>
    Private Function NovoAto() As String
        Dim Caminho As String = IO.Path.Combine(Temporaria, "ato.xml")
        IO.File.WriteAllText(Caminho, "<?xml version=""1.0"" encoding=""utf-8""?><xml><Ato Id=""A1""><Selo>EAAA00001</Selo></Ato></xml>")
        Return Caminho
    End Function

    ''' <summary>
    ''' AssinarXML asks for a certificate, and Responder answers that dialog with the test
    ''' certificate, so the test needs that certificate in the user's store. Returns Destino when it
    ''' is given, else Origem: the file the tests treat as signed.
    ''' </summary>
    Private Function Assinar(ByVal Origem As String, Optional ByVal Destino As String = Nothing) As String
        Responder(Sub() Certificado.AssinarXML(Origem, Destino), AddressOf EscolherCertificadoDeTeste)
        Return If(Destino, Origem)
    End Function

    <Fact>
    Public Sub HashesEConversoes()
        ' 3000 bytes: more than two of the 1025-byte blocks the file is read in.
        Dim Dados As Byte() = Enumerable.Range(0, 3000).Select(Function(I) CByte(I Mod 251)).ToArray()
        Dim Caminho As String = IO.Path.Combine(Temporaria, "dados.bin")
        IO.File.WriteAllBytes(Caminho, Dados)
        ' Digest of the whole array in one call, so the overload that reads the file in blocks
        ' must give the same bytes as the one that takes the array.
        Dim Esperado As Byte() = SHA1.Create().ComputeHash(Dados)

        Assert.Equal(Esperado, Certificado.Hash(Caminho))
        Assert.Equal(Esperado, Certificado.Hash(Dados))
        ' A single non-ASCII character, so the expected text pins both the encoding StringToByte
        ' uses and the text form ByteToString gives.
        Assert.Equal("w6c=", Certificado.ByteToString(Certificado.StringToByte("ç")))
    End Sub

    <Fact>
    Public Sub EscolheCertificadoValidoDoRepositorio()
        Dim Texto As String = Responder(Sub() Certificado.ListarCertificados(), AddressOf EscolherCertificadoDeTeste)
        Assert.Contains(CertificadoDeTeste.Thumbprint, Texto)
    End Sub

    <Fact>
    Public Sub EscolhaCanceladaTerminaEmNenhumCertificado()
        Dim Erro As Exception = Nothing
        ' With no answer given, Responder closes the choice dialog, which counts as cancelling,
        ' and Record.Exception keeps what ListarCertificados throws.
        Responder(Sub() Erro = Record.Exception(Sub() Certificado.ListarCertificados()))
        Assert.Equal("Nenhum Certificado.", Erro.Message)
    End Sub

    <Fact>
    Public Sub AssinaNoProprioArquivo()
        Dim Ato As String = Assinar(NovoAto())
        Assert.True(Certificado.ValidarAssinaturaXML(Ato))
    End Sub

    <Fact>
    Public Sub AssinarParaDestinoDeixaOrigemIntacta()
        Dim Origem As String = NovoAto()
        Dim Antes As String = IO.File.ReadAllText(Origem)
        Dim Destino As String = Assinar(Origem, IO.Path.Combine(Temporaria, "assinado.xml"))

        Assert.Equal(Antes, IO.File.ReadAllText(Origem))
        Assert.True(Certificado.ValidarAssinaturaXML(Destino))
    End Sub

    <Fact>
    Public Sub AtoAlteradoDepoisDeAssinadoNaoPassa()
        Dim Ato As String = Assinar(NovoAto())
        Dim Alterado As String = IO.File.ReadAllText(Ato).Replace("EAAA00001", "EAAA00002")

        ' The unchanged text is checked first, so a False on the next line can only come from the
        ' changed Selo inside the signed element.
        Assert.True(Certificado.ValidarAssinaturaXML_AtoDigital(IO.File.ReadAllText(Ato)))
        Assert.False(Certificado.ValidarAssinaturaXML_AtoDigital(Alterado))
        ' Written back to disk, so the check that takes a path sees the same change.
        IO.File.WriteAllText(Ato, Alterado)
        Assert.False(Certificado.ValidarAssinaturaXML(Ato))
    End Sub

    <Fact>
    Public Sub AssinaturaSemCadeiaConfiavelNaoPassa()
        ' Signed and unchanged, but by a self-made certificate that no trusted root vouches for.
        Dim Ato As String = IO.Path.Combine(Pasta, "desconhecido.xml")
        ' Pasta is the dados folder under the tests' base directory, which holds this signed file.
        Assert.False(Certificado.ValidarAssinaturaXML(Ato))
        Assert.False(Certificado.ValidarAssinaturaXML_AtoDigital(IO.File.ReadAllText(Ato)))
    End Sub

    <Fact>
    Public Sub ExibeCertificadoDoAssinante()
        Dim Documento As New System.Xml.XmlDocument With {.PreserveWhitespace = True}
        Documento.Load(Assinar(NovoAto()))
        Assert.Contains(CertificadoDeTeste.Thumbprint, Responder(Sub() Certificado.ExibirCertificadoXML(Documento)))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.Directory.Delete(Temporaria, True)
    End Sub

End Class
