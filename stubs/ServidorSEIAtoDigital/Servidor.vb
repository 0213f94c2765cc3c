' Stand-in for the court's SOAP web service SEIAtoDigital (operation ValidaAtoDigital), which can't be
' had here: a small HTTP server on this machine. It checks the act's XML signature with the library and
' answers with the signer's name, and the seal and random code read from the act.
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports <xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/">
Imports <xmlns:ws="http://www.tjrj.jus.br/">

Public Module Servidor

    Private Const Acao As String = """http://www.tjrj.jus.br/ValidaAtoDigital"""

    ''' <summary>Usage: ServidorSEIAtoDigital.exe [PREFIXO], the address to listen at (http://localhost:8732/ by default).</summary>
    Public Sub Main(ByVal Argumentos() As String)
        Dim Prefixo As String = If(Argumentos.Length > 0, Argumentos(0), "http://localhost:8732/")
        Iniciar(Prefixo)
        Console.WriteLine("SEIAtoDigital (stand-in) listening at " & Prefixo)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Listens at Prefixo and answers every call, on a background thread.</summary>
    Public Function Iniciar(ByVal Prefixo As String) As HttpListener
        Dim Ouvinte As New HttpListener
        Ouvinte.Prefixes.Add(Prefixo)
        Ouvinte.Start()
        Dim Laco As New Threading.Thread(Sub()
                                             While Ouvinte.IsListening
                                                 Atender(Ouvinte.GetContext())
                                             End While
                                         End Sub) With {.IsBackground = True}
        Laco.Start()
        Return Ouvinte
    End Function

    Private Sub Atender(ByVal Contexto As HttpListenerContext)
        Dim Resposta As XDocument
        If Contexto.Request.Headers("SOAPAction") = Acao Then
            Dim Pedido As XDocument = XDocument.Load(Contexto.Request.InputStream)
            Dim StrXmlAto As XElement = Pedido...<ws:strXmlAto>.FirstOrDefault()
            Dim Tabeliao As String = "", Selo As String = "", Aleatorio As String = ""
            Dim Valido As Boolean = ValidaAtoDigital(If(StrXmlAto Is Nothing, Nothing, StrXmlAto.Value), Tabeliao, Selo, Aleatorio)
            Resposta = <?xml version="1.0" encoding="utf-8"?>
                       <soap:Envelope>
                           <soap:Body>
                               <ws:ValidaAtoDigitalResponse>
                                   <ws:ValidaAtoDigitalResult><%= If(Valido, "true", "false") %></ws:ValidaAtoDigitalResult>
                                   <ws:pNomeTabeliao><%= Tabeliao %></ws:pNomeTabeliao>
                                   <ws:pSelo><%= Selo %></ws:pSelo>
                                   <ws:pAleatorio><%= Aleatorio %></ws:pAleatorio>
                               </ws:ValidaAtoDigitalResponse>
                           </soap:Body>
                       </soap:Envelope>
        Else
            Contexto.Response.StatusCode = 500
            Resposta = <?xml version="1.0" encoding="utf-8"?>
                       <soap:Envelope>
                           <soap:Body>
                               <soap:Fault>
                                   <faultcode>soap:Client</faultcode>
                                   <faultstring>Unknown SOAPAction <%= Contexto.Request.Headers("SOAPAction") %></faultstring>
                               </soap:Fault>
                           </soap:Body>
                       </soap:Envelope>
        End If
        Contexto.Response.ContentType = "text/xml; charset=utf-8"
        Using Saida As New IO.StreamWriter(Contexto.Response.OutputStream, New Text.UTF8Encoding(False))
            Resposta.Save(Saida)
        End Using
    End Sub

    ''' <summary>
    ''' True, with the signer's name and the act's Selo and Aleatorio, for an act whose signature holds;
    ''' False with empty outputs for one that is missing, unreadable, unsigned, changed after signing or signed
    ''' by a certificate that no trusted root vouches for.
    ''' </summary>
    Public Function ValidaAtoDigital(ByVal strXmlAto As String, ByRef pNomeTabeliao As String, ByRef pSelo As String, ByRef pAleatorio As String) As Boolean
        Try
            If New Entidade.CertificadoDigital().ValidarAssinaturaXML_AtoDigital(strXmlAto) Then
                Dim Ato As New XmlDocument With {.PreserveWhitespace = True, .XmlResolver = Nothing}
                Ato.LoadXml(strXmlAto)
                Dim Assinatura As New SignedXml(Ato)
                Assinatura.LoadXml(CType(Ato.GetElementsByTagName("Signature")(0), XmlElement))
                Dim Dados As KeyInfoX509Data = Assinatura.KeyInfo.OfType(Of KeyInfoX509Data)().First()
                Dim Elemento As XmlElement = CType(Ato.GetElementsByTagName("Ato")(0), XmlElement)
                pNomeTabeliao = New X509Certificate2(CType(Dados.Certificates(0), X509Certificate)).GetNameInfo(X509NameType.SimpleName, False)
                pSelo = If(Elemento("Selo") Is Nothing, "", Elemento("Selo").InnerText)
                pAleatorio = If(Elemento("Aleatorio") Is Nothing, "", Elemento("Aleatorio").InnerText)
                Return True
            End If
        Catch
        End Try
        pNomeTabeliao = "" : pSelo = "" : pAleatorio = ""
        Return False
    End Function

End Module
