// Stand-in for the two signing services that SignXMLSSXml talks to and that cannot be had here:
//  - the local signing service on http://localhost:56016 (POST /ComputeHash, POST /AssembleDocument):
//    prepares an enveloped XML signature (SignedXml) of a document for a certificate chain and
//    returns the hash of its SignedInfo; later puts the signature value in the pre-assembled document;
//  - the remote signing device (QSCD) on http://127.0.0.1:<qscdPort> (POST /api/signature/complete/totp):
//    checks the bearer token and the TOTP code of totpID, signs each hashToSign_64 with certAlias's key.
// Usage: dotnet SigningServices.dll <pfxPath> <certAlias> <bearerToken> <totpID> <totpSecretBase32> [qscdPort=56017]
// When <pfxPath> does not exist a self-signed RSA test certificate is made there (its public part in <pfxPath>.cer).
using System.Net;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Security.Cryptography.Xml;
using System.Text;
using System.Text.Json.Nodes;
using System.Xml;
using OtpNet;

string pfxPath = args[0], certAlias = args[1], bearerToken = args[2], totpID = args[3], totpSecret = args[4];
int qscdPort = args.Length > 5 ? int.Parse(args[5]) : 56017;

if (!File.Exists(pfxPath))
{
    using RSA newKey = RSA.Create(2048);
    var request = new CertificateRequest("CN=" + certAlias, newKey, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1);
    using X509Certificate2 made = request.CreateSelfSigned(DateTimeOffset.UtcNow.AddDays(-1), DateTimeOffset.UtcNow.AddYears(1));
    File.WriteAllBytes(pfxPath, made.Export(X509ContentType.Pfx));
    File.WriteAllBytes(pfxPath + ".cer", made.Export(X509ContentType.Cert));
}
RSA signingKey = X509CertificateLoader.LoadPkcs12FromFile(pfxPath, null).GetRSAPrivateKey();

var listener = new HttpListener();
listener.Prefixes.Add("http://localhost:56016/");
listener.Prefixes.Add($"http://127.0.0.1:{qscdPort}/");
listener.Start();
Console.WriteLine("ready");

while (true)
{
    HttpListenerContext context = listener.GetContext();
    int status = 200;
    JsonNode answer;
    try
    {
        JsonNode body = JsonNode.Parse(new StreamReader(context.Request.InputStream).ReadToEnd());
        string path = context.Request.Url.Port + context.Request.Url.AbsolutePath;
        (status, answer) = path switch
        {
            "56016/ComputeHash" => (200, ComputeHash(body)),
            "56016/AssembleDocument" => (200, AssembleDocument(body)),
            _ when path == qscdPort + "/api/signature/complete/totp" => SignHashes(context.Request.Headers["Authorization"], body),
            _ => (404, new JsonObject { ["error"] = "not found" }),
        };
    }
    catch (Exception ex)
    {
        (status, answer) = (500, new JsonObject { ["error"] = ex.Message });
    }
    Console.WriteLine($"{context.Request.Url.AbsolutePath} -> {status}");
    byte[] bytes = Encoding.UTF8.GetBytes(answer.ToJsonString());
    context.Response.StatusCode = status;
    context.Response.ContentType = "application/json";
    context.Response.OutputStream.Write(bytes);
    context.Response.Close();
}

static JsonNode ComputeHash(JsonNode body)
{
    XmlDocument document = LoadXml((string)body["document"]);
    var chain = new X509Certificate2Collection();
    byte[] chainBytes = Convert.FromBase64String((string)body["certificateChain"]);
    if (Encoding.ASCII.GetString(chainBytes).Contains("-----BEGIN"))
        chain.ImportFromPem(Encoding.ASCII.GetString(chainBytes));
    else
        chain.Add(X509CertificateLoader.LoadCertificate(chainBytes));

    // SignedXml hashes the canonical SignedInfo and hands that hash to SigningKey.SignHash: keep it, sign nothing.
    var capture = new HashCapture(chain[0].GetRSAPublicKey());
    var signedXml = new SignedXml(document) { SigningKey = capture };
    signedXml.SignedInfo.CanonicalizationMethod = SignedXml.XmlDsigExcC14NTransformUrl;
    signedXml.SignedInfo.SignatureMethod = SignedXml.XmlDsigRSASHA256Url;
    var reference = new Reference("") { DigestMethod = SignedXml.XmlDsigSHA256Url };
    reference.AddTransform(new XmlDsigEnvelopedSignatureTransform());
    signedXml.AddReference(reference);
    var x509Data = new KeyInfoX509Data();
    foreach (X509Certificate2 certificate in chain) x509Data.AddCertificate(certificate);
    signedXml.KeyInfo = new KeyInfo();
    signedXml.KeyInfo.AddClause(x509Data);
    signedXml.ComputeSignature();
    document.DocumentElement.AppendChild(document.ImportNode(signedXml.GetXml(), true));
    return new JsonObject { ["preAssembledDocument"] = SaveXml(document), ["hashToSign"] = Convert.ToBase64String(capture.Hash) };
}

static JsonNode AssembleDocument(JsonNode body)
{
    XmlDocument document = LoadXml((string)body["preAssembledDocument"]);
    XmlNodeList values = document.GetElementsByTagName("SignatureValue", SignedXml.XmlDsigNamespaceUrl);
    values[values.Count - 1].InnerText = Convert.ToBase64String(Convert.FromBase64String((string)body["signature"]));
    return new JsonObject { ["assembledDocument"] = SaveXml(document) };
}

(int, JsonNode) SignHashes(string authorization, JsonNode body)
{
    if (authorization != "Bearer " + bearerToken)
        return (401, new JsonObject { ["error"] = "invalid token" });
    if ((string)body["totpID"] != totpID || !new Totp(Base32Encoding.ToBytes(totpSecret)).VerifyTotp((string)body["totpValue"], out _, VerificationWindow.RfcSpecifiedNetworkDelay))
        return (403, new JsonObject { ["error"] = "invalid TOTP code" });
    if ((string)body["certAlias"] != certAlias)
        return (404, new JsonObject { ["error"] = "unknown certAlias" });
    var signatures = new JsonArray();
    foreach (JsonNode doc in body["docsToSign"].AsArray())
    {
        HashAlgorithmName hashAlg = HashAlgorithmName.FromOid((string)doc["hashAlg"]);
        byte[] hashSig = signingKey.SignHash(Convert.FromBase64String((string)doc["hashToSign_64"]), hashAlg, RSASignaturePadding.Pkcs1);
        signatures.Add(new JsonObject { ["docAlias"] = (string)doc["docAlias"], ["hashSig"] = Convert.ToBase64String(hashSig) });
    }
    return (200, signatures);
}

static XmlDocument LoadXml(string base64)
{
    var document = new XmlDocument { PreserveWhitespace = true, XmlResolver = null };
    document.Load(new MemoryStream(Convert.FromBase64String(base64)));
    return document;
}

static string SaveXml(XmlDocument document)
{
    var stream = new MemoryStream();
    document.Save(stream);
    return Convert.ToBase64String(stream.ToArray());
}

// An RSA "key" that records the hash SignedXml asks it to sign and gives back a blank signature.
class HashCapture : RSA
{
    readonly RSA _publicKey;
    public byte[] Hash;
    public HashCapture(RSA publicKey) { _publicKey = publicKey; KeySizeValue = publicKey.KeySize; }
    public override byte[] SignHash(byte[] hash, HashAlgorithmName hashAlgorithm, RSASignaturePadding padding)
    {
        Hash = hash;
        return new byte[KeySize / 8];
    }
    public override RSAParameters ExportParameters(bool includePrivateParameters) => _publicKey.ExportParameters(false);
    public override void ImportParameters(RSAParameters parameters) => throw new NotSupportedException();
}
