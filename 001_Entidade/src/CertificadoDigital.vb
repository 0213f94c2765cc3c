''' <summary>
''' Wraps the Windows certificate store and System.Security.Cryptography.Xml to hash data, pick a
''' signing certificate, sign the "Ato" element of an XML file and check or show the signatures. The
''' chosen certificate is kept in a field: ListarCertificados fills it through a selection dialog,
''' and AssinarXML calls it only when the field is still empty, so later signings reuse the same
''' certificate without prompting. Validation takes the key from the certificate embedded in the
''' Signature's KeyInfo, from a file or from a string. Every method rethrows any exception to the
''' caller after its Finally block runs.
''' </summary>
Public Class CertificadoDigital
    ''' <summary>
    ''' Signing certificate shared between calls; Nothing until ListarCertificados completes with
    ''' exactly one choice, and never cleared afterwards.
    ''' </summary>
    Dim certificado As System.Security.Cryptography.X509Certificates.X509Certificate2

    ''' <summary>
    ''' Base64 text of the bytes; StringToByte encodes text as UTF-8 and therefore does not reverse
    ''' this conversion.
    ''' </summary>
    Public Function ByteToString(ByVal dados() As Byte) As String
        Return Convert.ToBase64String(dados)
    End Function

    Public Function StringToByte(ByVal texto As String) As Byte()
        Return Text.Encoding.UTF8.GetBytes(texto)
    End Function

    ''' <summary>
    ''' Streams the file through SHA-1 so the whole file never has to be in memory, returning the
    ''' 20-byte digest.
    ''' </summary>
    Public Function Hash(ByVal CaminhoArquivo As String) As Byte()
        Dim ObjHash As System.Security.Cryptography.HashAlgorithm = New System.Security.Cryptography.SHA1CryptoServiceProvider
        Dim ObjFs As New System.IO.FileStream(CaminhoArquivo, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read, 1024)

        Dim FsTamanhoBuffer As Integer
        Dim TamBytesToLer As Long = ObjFs.Length
        Dim TamBytesLidos As Long = 0
        ' VB array bounds are inclusive, so each buffer holds 1025 bytes and each Read asks for up
        ' to 1025.
        Dim Dados(1024) As Byte
        Dim DadosHash(1024) As Byte

        Try
            Do While TamBytesLidos < TamBytesToLer
                FsTamanhoBuffer = ObjFs.Read(Dados, 0, Dados.Length)
                TamBytesLidos += FsTamanhoBuffer
                ' The block that brings the running total to the file length is the final one;
                ' e.g. 3000 bytes are read as 1025, 1025 and 950, and only the 950-byte read goes
                ' to TransformFinalBlock.
                If TamBytesLidos <> TamBytesToLer Then
                    ObjHash.TransformBlock(Dados, 0, FsTamanhoBuffer, DadosHash, 0)
                Else
                    ObjHash.TransformFinalBlock(Dados, 0, FsTamanhoBuffer)
                End If
            Loop
            'Arquivo vazio: o laço não roda e o hash ainda precisa ser finalizado
            If TamBytesToLer = 0 Then ObjHash.TransformFinalBlock(Dados, 0, 0)

            Return ObjHash.Hash

        Catch ex As Exception
            Throw ex

        Finally
            ' Releases the hash object and the file handle on success or failure, so the file is
            ' not left locked.
            ObjHash.Clear()
            ObjHash = Nothing
            ObjFs.Close()
            ObjFs = Nothing
        End Try
    End Function

    ''' <summary>
    ''' SHA-1 of an in-memory array in one call; a Nothing array fails on Dados.Length.
    ''' </summary>
    Public Function Hash(ByVal Dados() As Byte) As Byte()
        Dim ObjHash As System.Security.Cryptography.HashAlgorithm = New System.Security.Cryptography.SHA1CryptoServiceProvider

        Try
            Return ObjHash.ComputeHash(Dados, 0, Dados.Length)

        Catch ex As Exception
            Throw ex

        Finally
            ObjHash.Clear()
            ObjHash = Nothing
        End Try
    End Function

    Public Sub ListarCertificados()
        Dim ObjStore, ObjStoreFiltrado, ObjStoreSelecionado As System.Security.Cryptography.X509Certificates.X509Certificate2Collection
        ' The current user's personal ("MY") store, where certificates with private keys for
        ' signing are normally installed.
        Dim ObjStoreWindows As New System.Security.Cryptography.X509Certificates.X509Store("MY", System.Security.Cryptography.X509Certificates.StoreLocation.CurrentUser)

        Try
            'Abrindo Repositório do Certificado 
            ObjStoreWindows.Open(System.Security.Cryptography.X509Certificates.OpenFlags.OpenExistingOnly)

            'Selecionando Todos os certificados do Repositório
            ObjStore = ObjStoreWindows.Certificates
            'Selecionando somente os Certificados Válidos
            ObjStoreFiltrado = ObjStore.Find(System.Security.Cryptography.X509Certificates.X509FindType.FindByTimeValid, DateTime.Now, False)

            'Carregar Lista de certificados Windows
            ObjStoreSelecionado = System.Security.Cryptography.X509Certificates.X509Certificate2UI.SelectFromCollection(ObjStoreFiltrado, "Certificados Encontrados.", "Selecione um Certificado", System.Security.Cryptography.X509Certificates.X509SelectionFlag.SingleSelection)

            ' With SingleSelection the dialog returns either one certificate or none (e.g. when
            ' the user cancels), so any count other than 1 is reported as no certificate.
            If ObjStoreSelecionado.Count = 1 Then
                Try
                    certificado = ObjStoreSelecionado(0)
                Catch exSel As Exception
                    Throw New System.Exception("Sem Certificado.")
                End Try
            Else
                Throw New System.Exception("Nenhum Certificado.")
            End If

        Catch ex As Exception
            Throw ex

        Finally
            ObjStoreWindows.Close()
            ObjStoreWindows = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' When the destination is omitted, Nothing compares equal to String.Empty under VB's string
    ''' "=", so the signed result overwrites the source file.
    ''' </summary>
    Public Sub AssinarXML(ByVal CaminhoArquivo As String, Optional ByVal CaminhoArquivoDestino As String = Nothing)
        Dim ObjChaves As System.Security.Cryptography.Xml.KeyInfo
        Dim ObjReference As System.Security.Cryptography.Xml.Reference
        Dim ObjAssinarXML As System.Security.Cryptography.Xml.SignedXml
        Dim ObjXmlElemento As System.Xml.XmlElement
        Dim ObjXmlDoc As System.Xml.XmlDocument

        Try
            ObjXmlDoc = New System.Xml.XmlDocument
            ' No resolver means external DTDs or entities are not fetched while loading.
            ObjXmlDoc.XmlResolver = Nothing
            ' Whitespace is part of the digested content, so it must be kept exactly as loaded for
            ' the saved file to verify later.
            ObjXmlDoc.PreserveWhitespace = True
            ObjXmlDoc.Load(CaminhoArquivo)

            Dim NodeId As String
            ' Only the first "Ato" element is signed; a file without it or without its Id
            ' attribute fails here with an exception.
            NodeId = ObjXmlDoc.GetElementsByTagName("Ato").Item(0).Attributes.GetNamedItem("Id").Value

            ObjAssinarXML = New System.Security.Cryptography.Xml.SignedXml(ObjXmlDoc)

            ' First signing in this instance prompts for a certificate; later calls reuse the
            ' cached one.
            If certificado Is Nothing Then
                ListarCertificados()
            End If

            'Chave privada do certificado
            ObjAssinarXML.SigningKey = certificado.PrivateKey

            'Adicionando ao Key Info
            ObjChaves = New System.Security.Cryptography.Xml.KeyInfo
            ObjChaves.AddClause(New System.Security.Cryptography.Xml.KeyInfoX509Data(certificado))

            'Acrescentando a chave e o certificado ao arquivo XMl final
            ObjAssinarXML.KeyInfo = ObjChaves

            'Assinando a tag Ato
            ObjReference = New System.Security.Cryptography.Xml.Reference("#" & NodeId)

            ' The enveloped transform leaves the Signature element out of the digest, which is
            ' required because the signature is later stored inside the same document it covers.
            ObjReference.AddTransform(New System.Security.Cryptography.Xml.XmlDsigEnvelopedSignatureTransform)
            ObjReference.AddTransform(New System.Security.Cryptography.Xml.XmlDsigC14NTransform)

            ObjAssinarXML.AddReference(ObjReference)
            ObjAssinarXML.ComputeSignature()

            'Carregando elementos assinarXML finaliza
            ObjXmlElemento = ObjAssinarXML.GetXml

            ' GetXml returns an element owned by another document, so it must be imported before
            ' it can be appended as the last child of the root.
            ObjXmlDoc.DocumentElement.AppendChild(ObjXmlDoc.ImportNode(ObjXmlElemento, True))

            'Para Gravar o Arquivo XML
            If CaminhoArquivoDestino = String.Empty Then
                ObjXmlDoc.Save(CaminhoArquivo)
            Else
                ObjXmlDoc.Save(CaminhoArquivoDestino)
            End If

        Catch ex As Exception
            Throw ex

        Finally
            ObjReference = Nothing
            ObjAssinarXML = Nothing
            ObjXmlDoc = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Checks the first Signature element in the file against the certificate carried in its own
    ''' KeyInfo; returns False when no X509Data is present.
    ''' </summary>
    Public Function ValidarAssinaturaXML(ByVal CaminhoArquivo As String) As Boolean
        Dim ObjNode As System.Xml.XmlNodeList
        Dim ObjLerAssinaturaXML As System.Security.Cryptography.Xml.SignedXml
        Dim ObjXmlDoc As System.Xml.XmlDocument

        Try
            ObjXmlDoc = New System.Xml.XmlDocument
            ObjXmlDoc.XmlResolver = Nothing
            ObjXmlDoc.PreserveWhitespace = True
            ObjXmlDoc.Load(CaminhoArquivo)

            ObjLerAssinaturaXML = New System.Security.Cryptography.Xml.SignedXml(ObjXmlDoc)

            ObjNode = ObjXmlDoc.GetElementsByTagName("Signature")
            ObjLerAssinaturaXML.LoadXml(ObjNode(0))

            'Conferindo a assinatura pelo certificado que a acompanha e a cadeia dele até uma raiz confiável
            Dim ObjX509Dados As System.Security.Cryptography.Xml.KeyInfoX509Data = ObjLerAssinaturaXML.KeyInfo.OfType(Of System.Security.Cryptography.Xml.KeyInfoX509Data)().FirstOrDefault()
            ' Without an embedded certificate there is no key to verify with, so the signature
            ' counts as invalid rather than throwing.
            If ObjX509Dados Is Nothing Then Return False

            Return ObjLerAssinaturaXML.CheckSignature(CType(ObjX509Dados.Certificates(0), System.Security.Cryptography.X509Certificates.X509Certificate2), False)
        Catch ex As Exception
            Throw ex

        Finally
            ObjLerAssinaturaXML = Nothing
            ObjXmlDoc = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same check as ValidarAssinaturaXML, but the XML arrives as a string instead of a file path.
    ''' </summary>
    Public Function ValidarAssinaturaXML_AtoDigital(ByVal StrXMLAtoDigital As String) As Boolean
        Dim ObjNode As System.Xml.XmlNodeList
        Dim ObjLerAssinaturaXML As System.Security.Cryptography.Xml.SignedXml
        Dim ObjXmlDoc As System.Xml.XmlDocument

        Try
            ObjXmlDoc = New System.Xml.XmlDocument
            ObjXmlDoc.XmlResolver = Nothing
            ObjXmlDoc.PreserveWhitespace = True
            ObjXmlDoc.LoadXml(StrXMLAtoDigital)

            ObjLerAssinaturaXML = New System.Security.Cryptography.Xml.SignedXml(ObjXmlDoc)

            ObjNode = ObjXmlDoc.GetElementsByTagName("Signature")
            ' A document with no Signature element yields no node here, and LoadXml throws instead
            ' of returning False.
            ObjLerAssinaturaXML.LoadXml(ObjNode(0))

            'Conferindo a assinatura pelo certificado que a acompanha e a cadeia dele até uma raiz confiável
            Dim ObjX509Dados As System.Security.Cryptography.Xml.KeyInfoX509Data = ObjLerAssinaturaXML.KeyInfo.OfType(Of System.Security.Cryptography.Xml.KeyInfoX509Data)().FirstOrDefault()
            If ObjX509Dados Is Nothing Then Return False

            Return ObjLerAssinaturaXML.CheckSignature(CType(ObjX509Dados.Certificates(0), System.Security.Cryptography.X509Certificates.X509Certificate2), False)
        Catch ex As Exception
            Throw ex

        Finally
            ObjLerAssinaturaXML = Nothing
            ObjXmlDoc = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shows the certificate from the last Signature element in the document, i.e. the one appended
    ''' most recently when several exist.
    ''' </summary>
    Public Sub ExibirCertificadoXML(ByVal ArquivoXML As System.Xml.XmlDocument)
        Dim ObjNode As System.Xml.XmlNodeList
        Dim ObjLerAssinaturaXML As System.Security.Cryptography.Xml.SignedXml

        Try
            ObjLerAssinaturaXML = New System.Security.Cryptography.Xml.SignedXml(ArquivoXML)

            ObjNode = ArquivoXML.GetElementsByTagName("Signature")
            ObjLerAssinaturaXML.LoadXml(ObjNode(ObjNode.Count - 1))

            ' Reads the X509Data back from the KeyInfo XML so the embedded certificates can be
            ' rebuilt as objects.
            ObjNode = ObjLerAssinaturaXML.KeyInfo.GetXml().GetElementsByTagName("X509Data")

            Dim ObjX509Dados As New System.Security.Cryptography.Xml.KeyInfoX509Data
            ObjX509Dados.LoadXml(ObjNode(0))

            ' Opens the standard Windows certificate dialog for the first certificate in that
            ' X509Data.
            System.Security.Cryptography.X509Certificates.X509Certificate2UI.DisplayCertificate(ObjX509Dados.Certificates(0))

        Catch ex As Exception
            Throw ex

        Finally
            ObjLerAssinaturaXML = Nothing
            ' Only clears the local parameter; the caller's document object is not affected.
            ArquivoXML = Nothing

        End Try
    End Sub

End Class
