/*
 * Posts a JSON string to a full URI with a bearer token and parses the reply as a JSON array. The
 * outcome leaves through the two out parameters: "OK" with the array on success, or false with
 * null when a WebException is raised.
 */
using System.Net;
using System.Text;
using Newtonsoft.Json.Linq;

namespace SignXMLSS.Communications
{
    /// <summary>
    /// Sends a JSON request to the remote signing device (QSCD) with a bearer token.
    /// </summary>
    public static class PostmanQscdService
    {
        public static JArray Post(string uri, string authenticationToken, string jsonRequest, out bool wasSuccessful, out string statusDescription)
        {
            using (WebClient client = new WebClient())
            {
                client.Encoding = Encoding.UTF8;
                client.Headers[HttpRequestHeader.ContentType] = "application/json";
                client.Headers[HttpRequestHeader.Authorization] = "Bearer " + authenticationToken;
                try
                {
                    string response = client.UploadString(uri, "POST", jsonRequest);
                    wasSuccessful = true;
                    statusDescription = "OK";
                    return JArray.Parse(response);
                }
                catch (WebException ex)
                {
                    // An error status or an unreachable server: nothing to read.
                    HttpWebResponse errorResponse = ex.Response as HttpWebResponse;
                    wasSuccessful = false;
                    // A server that answered with an error status gives its reason phrase, such as
                    // "Unauthorized" for 401. When no reply came, such as on a refused connection,
                    // the exception message is used.
                    statusDescription = errorResponse != null ? errorResponse.StatusDescription : ex.Message;
                    return null;
                }
            }
        }
    }
}
