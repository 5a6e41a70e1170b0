Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml

''' <summary>
''' Firma del comprobante: lee &lt;pathXml&gt;_01_SF.xml y escribe &lt;pathXml&gt;_02_Firmado.xml con una
''' firma XAdES-EPES enveloped (RSA-SHA256) hecha con el certificado de Hacienda: el archivo .p12 y
''' su PIN, o el certificado instalado (huella digital) en el almacen del usuario.
''' </summary>
Public Class Firma

    ''' <summary>
    ''' Namespace and algorithm URIs written into the signature; the verifier matches them exactly,
    ''' so they must not change.
    ''' </summary>
    Private Const NS_XADES As String = "http://uri.etsi.org/01903/v1.3.2#"
    Private Const NS_DS As String = "http://www.w3.org/2000/09/xmldsig#"
    Private Const RSA_SHA256 As String = "http://www.w3.org/2001/04/xmldsig-more#rsa-sha256"
    Private Const SHA256_URL As String = "http://www.w3.org/2001/04/xmlenc#sha256"
    ' Politica de firma de la resolucion de comprobantes electronicos y la huella SHA-256 que se
    ' declara de ella en SignaturePolicyIdentifier.
    Private Const POLITICA As String = "https://www.hacienda.go.cr/ATV/ComprobanteElectronico/docs/esquemas/2016/v4.3/Resoluci%C3%B3n_General_sobre_disposiciones_t%C3%A9cnicas_comprobantes_electr%C3%B3nicos_para_efectos_tributarios.pdf"
    ''' <summary>
    ''' Written as is into SigPolicyHash and never computed here, so changing POLITICA does not
    ''' update it.
    ''' </summary>
    Private Const POLITICA_HASH As String = "DWxin1xWOeI8OuWQXazh4VjLWAaCLAA954em7DMh0h8="

    ''' <summary>
    ''' pathXml is a path prefix without extension: the method reads pathXml_01_SF.xml and writes
    ''' pathXml_02_Firmado.xml. certificado is a .p12 path or a thumbprint depending on
    ''' certificadoInstalado, and pin is only used for the .p12.
    ''' </summary>
    Public Sub FirmaXML_Xades(ByVal pathXml As String, ByVal certificado As String, ByVal certificadoInstalado As Boolean, ByVal pin As String)

        Dim cert As X509Certificate2 = Nothing
        Dim llave As RSA = Nothing
        ' Both loaders return the certificate and its RSA key through ByRef parameters or throw,
        ' so cert and llave are set before signing.
        If certificadoInstalado Then
            CargarCertificadoInstalado(certificado, cert, llave)
        Else
            CargarCertificadoP12(certificado, pin, cert, llave)
        End If

        Dim xmlDoc As New XmlDocument()
        ' Sin PreserveWhitespace: el firmado queda sin espacios entre elementos, asi su firma sigue
        ' valiendo cuando se vuelve a cargar el XML (Procesa lo carga sin preservar espacios).
        xmlDoc.Load(pathXml & "_01_SF.xml")

        ' Fresh GUIDs make the Ids unique for each signature; they link Target to the Signature,
        ' the SignedProperties reference to its element, and ObjectReference to the document
        ' reference.
        Dim idFirma As String = "Signature-" & Guid.NewGuid().ToString()
        Dim idReferencia As String = "Reference-" & Guid.NewGuid().ToString()
        Dim idPropiedades As String = "SignedProperties-" & Guid.NewGuid().ToString()
        Dim idKeyInfo As String = "KeyInfoId-" & Guid.NewGuid().ToString()

        ' The QualifyingProperties element belongs to xmlDoc but is never appended to it; it
        ' reaches the output only through the DataObject below.
        Dim propiedades As XmlElement = CrearQualifyingProperties(xmlDoc, cert, idFirma, idPropiedades, idReferencia)

        ' El digest de SignedProperties se calcula con el contexto de nombres que tendra dentro del
        ' documento firmado (raiz > Signature > Object), por eso se arma una copia del documento
        ' con esa forma y el firmador toma el elemento de ahi.
        Dim copia As XmlDocument = CType(xmlDoc.Clone(), XmlDocument)
        ' Both elements use the xmldsig namespace, matching the Signature and Object that GetXml
        ' later produces.
        Dim sigTemp As XmlElement = copia.CreateElement("Signature", NS_DS)
        Dim objTemp As XmlElement = copia.CreateElement("Object", NS_DS)
        sigTemp.AppendChild(objTemp)
        objTemp.AppendChild(copia.ImportNode(propiedades, True))
        copia.DocumentElement.AppendChild(sigTemp)

        ' The signer resolves the "#SignedProperties-..." reference in the copy, because that
        ' element is not yet inside xmlDoc when ComputeSignature runs.
        Dim firmador As New FirmaSignedXml(xmlDoc, copia)
        firmador.SigningKey = llave
        firmador.Signature.Id = idFirma
        firmador.SignedInfo.SignatureMethod = RSA_SHA256
        firmador.SignedInfo.CanonicalizationMethod = SignedXml.XmlDsigC14NTransformUrl

        ' URI "" digests the whole document; the enveloped transform drops the Signature element
        ' while digesting, so appending the signature afterwards does not change this digest.
        Dim refDocumento As New Reference("")
        refDocumento.Id = idReferencia
        refDocumento.DigestMethod = SHA256_URL
        refDocumento.AddTransform(New XmlDsigEnvelopedSignatureTransform())
        firmador.AddReference(refDocumento)

        Dim refPropiedades As New Reference("#" & idPropiedades)
        ' This Type tells XAdES verifiers that the reference covers the SignedProperties.
        refPropiedades.Type = "http://uri.etsi.org/01903#SignedProperties"
        refPropiedades.DigestMethod = SHA256_URL
        firmador.AddReference(refPropiedades)

        Dim ki As New KeyInfo()
        ki.Id = idKeyInfo
        ' Places the certificate itself in KeyInfo so the signature can be checked without looking
        ' it up.
        ki.AddClause(New KeyInfoX509Data(cert))
        firmador.KeyInfo = ki

        Dim objeto As New DataObject()
        ' SelectNodes(".") yields a node list holding just the QualifyingProperties element, which
        ' is the form DataObject.Data takes.
        objeto.Data = propiedades.SelectNodes(".")
        firmador.AddObject(objeto)

        ' Digests both references, canonicalizes SignedInfo with C14N and signs it with RSA-SHA256
        ' using SigningKey.
        firmador.ComputeSignature()

        ' The signature goes in as the last child of the root, the placement the enveloped
        ' transform assumes.
        xmlDoc.DocumentElement.AppendChild(xmlDoc.ImportNode(firmador.GetXml(), True))

        ' UTF8Encoding(False) writes no byte order mark, the same as the unsigned copy.
        Dim escritor As New XmlTextWriter(pathXml & "_02_Firmado.xml", New UTF8Encoding(False))
        xmlDoc.WriteTo(escritor)
        escritor.Close()

    End Sub

    ''' <summary>
    ''' Builds the XAdES-EPES tree: signing time, certificate digest and issuer/serial, policy id
    ''' and hash, and the data format of the signed document.
    ''' </summary>
    Private Function CrearQualifyingProperties(doc As XmlDocument, cert As X509Certificate2, idFirma As String, idPropiedades As String, idReferencia As String) As XmlElement

        Dim qp As XmlElement = doc.CreateElement("xades", "QualifyingProperties", NS_XADES)
        qp.SetAttribute("xmlns:ds", NS_DS)
        qp.SetAttribute("Target", "#" & idFirma)

        Dim sp As XmlElement = Agregar(qp, "xades", "SignedProperties", NS_XADES)
        sp.SetAttribute("Id", idPropiedades)
        Dim ssp As XmlElement = Agregar(sp, "xades", "SignedSignatureProperties", NS_XADES)
        ' Local time with its UTC offset; zzz gives the offset as, for example, -06:00.
        Agregar(ssp, "xades", "SigningTime", NS_XADES).InnerText = DateTime.Now.ToString("yyyy-MM-ddTHH:mm:sszzz")

        Dim sc As XmlElement = Agregar(ssp, "xades", "SigningCertificate", NS_XADES)
        Dim xc As XmlElement = Agregar(sc, "xades", "Cert", NS_XADES)
        Dim cd As XmlElement = Agregar(xc, "xades", "CertDigest", NS_XADES)
        Agregar(cd, "ds", "DigestMethod", NS_DS).SetAttribute("Algorithm", SHA256_URL)
        Using sha As SHA256 = SHA256.Create()
            ' SHA-256 of the certificate's DER bytes, in Base64, binds the signature to this exact
            ' certificate.
            Agregar(cd, "ds", "DigestValue", NS_DS).InnerText = Convert.ToBase64String(sha.ComputeHash(cert.RawData))
        End Using
        Dim iser As XmlElement = Agregar(xc, "xades", "IssuerSerial", NS_XADES)
        ' cert.Issuer is .NET's string form of the issuer's distinguished name.
        Agregar(iser, "ds", "X509IssuerName", NS_DS).InnerText = cert.Issuer
        Agregar(iser, "ds", "X509SerialNumber", NS_DS).InnerText = SerieDecimal(cert)

        Dim spi As XmlElement = Agregar(ssp, "xades", "SignaturePolicyIdentifier", NS_XADES)
        Dim spid As XmlElement = Agregar(spi, "xades", "SignaturePolicyId", NS_XADES)
        Dim sid As XmlElement = Agregar(spid, "xades", "SigPolicyId", NS_XADES)
        Agregar(sid, "xades", "Identifier", NS_XADES).InnerText = POLITICA
        ' Left as an empty element.
        Agregar(sid, "xades", "Description", NS_XADES)
        Dim sph As XmlElement = Agregar(spid, "xades", "SigPolicyHash", NS_XADES)
        Agregar(sph, "ds", "DigestMethod", NS_DS).SetAttribute("Algorithm", SHA256_URL)
        Agregar(sph, "ds", "DigestValue", NS_DS).InnerText = POLITICA_HASH

        Dim sdop As XmlElement = Agregar(sp, "xades", "SignedDataObjectProperties", NS_XADES)
        Dim dof As XmlElement = Agregar(sdop, "xades", "DataObjectFormat", NS_XADES)
        ' Points at the Reference("") Id, saying the signed data object is the whole XML document.
        dof.SetAttribute("ObjectReference", "#" & idReferencia)
        Agregar(dof, "xades", "MimeType", NS_XADES).InnerText = "text/xml"
        Agregar(dof, "xades", "Encoding", NS_XADES).InnerText = "UTF-8"

        Return qp
    End Function

    ''' <summary>
    ''' Creates the child with the given prefix in the parent's document and appends it, returning
    ''' it so calls can chain.
    ''' </summary>
    Private Function Agregar(padre As XmlElement, prefijo As String, nombre As String, ns As String) As XmlElement
        Dim e As XmlElement = padre.OwnerDocument.CreateElement(prefijo, nombre, ns)
        padre.AppendChild(e)
        Return e
    End Function

    ''' <summary>
    ''' SerialNumber is a hex string read as a positive number of any length; for example "0A1B"
    ''' gives 2587.
    ''' </summary>
    Private Function SerieDecimal(cert As X509Certificate2) As String
        ' El numero de serie viene en hexadecimal (big endian); XAdES lo pide en decimal.
        Return New Org.BouncyCastle.Math.BigInteger(cert.SerialNumber, 16).ToString()
    End Function

    Private Sub CargarCertificadoP12(ruta As String, pin As String, ByRef cert As X509Certificate2, ByRef llave As RSA)
        ' Los .p12 actuales (AES/PBES2) no los abre Mono; BouncyCastle los lee.
        Dim almacen As Org.BouncyCastle.Pkcs.Pkcs12Store = New Org.BouncyCastle.Pkcs.Pkcs12StoreBuilder().Build()
        Using fs As New FileStream(ruta, FileMode.Open, FileAccess.Read)
            ' A Nothing PIN becomes an empty password instead of failing at ToCharArray.
            almacen.Load(fs, If(pin, "").ToCharArray())
        End Using
        ' The first alias holding a private key wins; a non-RSA key makes the cast below throw
        ' InvalidCastException.
        For Each nombreEntrada As String In almacen.Aliases
            If almacen.IsKeyEntry(nombreEntrada) Then
                Dim clavePrivada = CType(almacen.GetKey(nombreEntrada).Key, Org.BouncyCastle.Crypto.Parameters.RsaPrivateCrtKeyParameters)
                llave = Org.BouncyCastle.Security.DotNetUtilities.ToRSA(clavePrivada)
                ' The certificate is rebuilt from its DER bytes and carries no private key; the
                ' key is returned separately in llave.
                cert = New X509Certificate2(almacen.GetCertificate(nombreEntrada).Certificate.GetEncoded())
                Exit Sub
            End If
        Next
        ' Reached only when no entry in the file has a private key.
        Throw New Exception("El certificado no tiene llave privada: " & ruta)
    End Sub

    Private Sub CargarCertificadoInstalado(huella As String, ByRef cert As X509Certificate2, ByRef llave As RSA)
        ' Only the current user's personal store is searched.
        Dim almacen As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        almacen.Open(OpenFlags.ReadOnly)
        Try
            ' Spaces are removed so a thumbprint copied with spaces still matches; validOnly False
            ' also finds expired or untrusted certificates.
            Dim encontrados = almacen.Certificates.Find(X509FindType.FindByThumbprint, huella.Replace(" ", ""), False)
            If encontrados.Count = 0 Then Throw New Exception("No se encontró el certificado instalado: " & huella)
            ' With more than one match, the first one found is used.
            cert = encontrados(0)
            llave = CType(cert.PrivateKey, RSA)
        Finally
            ' The store is closed on both success and the not-found exception.
            almacen.Close()
        End Try
    End Sub

    ''' <summary>
    ''' SignedXml que encuentra por Id los elementos de la firma (SignedProperties), que Mono no
    ''' busca fuera del documento.
    ''' </summary>
    Private Class FirmaSignedXml
        Inherits SignedXml

        ''' <summary>
        ''' The copy whose Signature/Object holds the SignedProperties.
        ''' </summary>
        Private ReadOnly contexto As XmlDocument

        Public Sub New(doc As XmlDocument, contexto As XmlDocument)
            MyBase.New(doc)
            Me.contexto = contexto
        End Sub

        ''' <summary>
        ''' Looks up the Id in the signed document first and, only when nothing is found there, in
        ''' the copy.
        ''' </summary>
        Public Overrides Function GetIdElement(document As XmlDocument, idValue As String) As XmlElement
            Dim e As XmlElement = MyBase.GetIdElement(document, idValue)
            If e Is Nothing AndAlso contexto IsNot Nothing Then e = MyBase.GetIdElement(contexto, idValue)
            Return e
        End Function
    End Class

End Class
