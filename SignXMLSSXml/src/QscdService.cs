/*
 * Requests a remote signature over a hash that has already been computed. CreateSignature wraps
 * the hash in a JSON request listing one document, authorizes it with a time-based one-time
 * password (TOTP) derived from the stored secret, and posts it to the server's TOTP signature
 * endpoint. The constructor only stores settings, so each call builds a fresh request with a new
 * random description and a new code.
 */
using OtpNet;
using Newtonsoft.Json.Linq;
using SignXMLSS.Communications;
using SignXMLSS.Communications.APIs;
using System;
using System.Collections.Generic;
using System.IO;

namespace SignXMLSS.Xml
{
    public class QscdService
    {
        string _sourceXmlFilePath;
        string _authenticationToken;
        string _qscdServerBaseAddress;
        string _certificateAlias;

        /// <summary>
        /// The seed is sent unchanged as the TOTP identifier. The secret is a Base32 string decoded
        /// into the key that generates the code.
        /// </summary>
        string _seed;
        string _secret;

        string _hashAlgorithmOID;

        public QscdService(string sourceXmlFilePath, string authenticationToken, string qscdServerBaseAddress, string certificateAlias, string seed, string secret, string hashAlgorithmOID)
        {
            this._sourceXmlFilePath = sourceXmlFilePath;
            this._authenticationToken = authenticationToken;
            this._qscdServerBaseAddress = qscdServerBaseAddress;
            this._certificateAlias = certificateAlias;

            this._seed = seed;
            this._secret = secret;

            this._hashAlgorithmOID = hashAlgorithmOID;
        }

        /// <summary>
        /// Returns the base64 signature from the first response element. It returns an empty string
        /// when the post reports failure or the response array is empty, so callers test for an
        /// empty result rather than catch an exception.
        /// </summary>
        public string CreateSignature(string hashToSign)
        {
            var signatures = new List<JObject>();

            dynamic signature = new JObject();
            signature.docAlias = Path.GetFileName(this._sourceXmlFilePath);
            signature.hashAlg = this._hashAlgorithmOID;
            signature.sigType = 1;
            signature.hashToSign_64 = hashToSign;
            signatures.Add(signature);

            dynamic signatureRequest = new JObject();
            signatureRequest.certAlias = this._certificateAlias;
            signatureRequest.docsToSign = JToken.FromObject(signatures);
            signatureRequest.sigReqDescr = Guid.NewGuid().ToString();
            signatureRequest.totpID = this._seed;

            // The code is computed from the current UTC time, so the server accepts it only while
            // the local clock and the server's clock agree within the TOTP time step.
            Totp totp = new Totp(Base32Encoding.ToBytes(this._secret));
            signatureRequest.totpValue = totp.ComputeTotp(DateTime.UtcNow);

            string hashSignature = string.Empty;
            string statusDescription = string.Empty;
            bool wasSuccessful = false;

            JArray jsonResponse = Communications.PostmanQscdService.Post(
                uri: this._qscdServerBaseAddress + QscdServiceAPIs.Signature_Complete_Totp,
                authenticationToken: this._authenticationToken,
                jsonRequest: signatureRequest.ToString(),
                wasSuccessful: out wasSuccessful,
                statusDescription: out statusDescription
            );

            if (wasSuccessful)
            {
                foreach (var item in jsonResponse)
                {
                    hashSignature = ((JObject)item).GetValue("hashSig").ToString();
                    break;
                }
            }
            return hashSignature;
        }
    }
}
