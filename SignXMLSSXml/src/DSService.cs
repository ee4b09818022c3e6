using System.Net;
using System.Text;
using Newtonsoft.Json.Linq;

namespace SignXMLSS.Xml
{
    /// <summary>
    /// Client of the local signing service: it computes the hash to sign of a document and,
    /// once the remote device has signed that hash, assembles the signed document.
    /// </summary>
    public class DSService
    {
        string _baseAddress;

        public DSService(string baseAddress)
        {
            this._baseAddress = baseAddress;
        }

        public bool ComputeHash(string documentBase64, string certificateChainBase64, out string preAssembledDocument, out string hashToSign)
        {
            JObject response = Post("/ComputeHash", new JObject { ["document"] = documentBase64, ["certificateChain"] = certificateChainBase64 });
            preAssembledDocument = (string)response?["preAssembledDocument"];
            hashToSign = (string)response?["hashToSign"];
            return !string.IsNullOrEmpty(preAssembledDocument) && !string.IsNullOrEmpty(hashToSign);
        }

        public bool AssembleDocument(string preAssembledDocument, string signature, out string assembledDocument)
        {
            JObject response = Post("/AssembleDocument", new JObject { ["preAssembledDocument"] = preAssembledDocument, ["signature"] = signature });
            assembledDocument = (string)response?["assembledDocument"];
            return !string.IsNullOrEmpty(assembledDocument);
        }

        // Returns null when the service cannot be reached or answers with an error status.
        JObject Post(string api, JObject request)
        {
            try
            {
                using (WebClient client = new WebClient())
                {
                    client.Encoding = Encoding.UTF8;
                    client.Headers[HttpRequestHeader.ContentType] = "application/json";
                    return JObject.Parse(client.UploadString(this._baseAddress + api, request.ToString()));
                }
            }
            catch (WebException)
            {
                return null;
            }
        }
    }
}
