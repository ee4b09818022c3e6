/*
 * Signs an XML file in three round trips. A local document service computes the hash to sign and a
 * pre-assembled document from the file and the certificate chain. QscdService then obtains the
 * signature of that hash remotely. The same document service merges the signature into the
 * pre-assembled document, which is written to the output path. Sign reports success as a boolean
 * and leaves the outcome text in Mensagem.
 */
using System;
using System.IO;

namespace SignXMLSS.Xml
{
    public class XmlManager
    {

        //Private members
        private String m_Mensagem = "";


        // Nomes dos ficheiros a assinar e o resultado
        private string _FileXMLtoSign;
        private string _FileXMLSigned;
        private string _SignToken;
        private string _CertificadoChain;
        private string _CertificadoAlias;
        /// <summary>
        /// The authorizer ID and secret are passed on as QscdService's TOTP seed and Base32 secret.
        /// </summary>
        private string _AuthorizerID;
        private string _AuthorizerSecret;

        private bool _UseTeste;

        private string _qscdServerBaseAddress;

        public XmlManager(bool UseTeste, string AuthorizerID, string AuthorizerSecret,
            string SignToken, string CertificadoChain, string CertificadoAlias, string sFileSourceXML,
            string sFileXMLSigned)
        {
            m_Mensagem = "";
            _AuthorizerID = AuthorizerID;
            _AuthorizerSecret = AuthorizerSecret;
            _SignToken = SignToken;
            _CertificadoChain = CertificadoChain;
            _CertificadoAlias = CertificadoAlias;
            _FileXMLtoSign = sFileSourceXML;
            _FileXMLSigned = sFileXMLSigned;
            _UseTeste = UseTeste;

            // The test flag only picks the default base address. The environment lookup below runs
            // afterwards, so a variable that is set overrides both choices.
            if (_UseTeste)
            {
                this._qscdServerBaseAddress = "https://qscd-dev.digitalsign.pt";
            }
            else
            {
                this._qscdServerBaseAddress = "https://qscd.digitalsign.pt";
            }
            // SIGNXMLSS_QSCD_ADDRESS, when set, points at another QSCD server (e.g. a local stand-in).
            this._qscdServerBaseAddress = Environment.GetEnvironmentVariable("SIGNXMLSS_QSCD_ADDRESS") ?? this._qscdServerBaseAddress;


        }




        /// <summary>
        /// Every Sign call overwrites this value. It is empty before the first call, then holds a
        /// success message with the full output path or a failure text.
        /// </summary>
        public String Mensagem
        {
            get { return m_Mensagem; }
            set { m_Mensagem = value; }
        }

        public bool Sign()
        {
            bool oRetVal = false;
            try
            {
                // Both files are read whole and base64-encoded because the document service
                // exchanges them as base64 strings.
                string documentBase64 = System.Convert.ToBase64String(System.IO.File.ReadAllBytes(this._FileXMLtoSign));
                string certificateChainBase64 = System.Convert.ToBase64String(System.IO.File.ReadAllBytes(_CertificadoChain));

                DSService dsService = new DSService("http://localhost:56016");

                //Calcular hash a assinar;
                string preAssembledDocument;
                string hashToSign;
                // The pre-assembled document from this step must be kept and passed back to
                // AssembleDocument, which builds the final document from it and the signature.
                if (!dsService.ComputeHash(documentBase64, certificateChainBase64, out preAssembledDocument, out hashToSign))
                {
                    m_Mensagem = "Falha ao processar a chave hash...";
                    return false;
                }

                QscdService qscdService = new QscdService(this._FileXMLtoSign, this._SignToken, this._qscdServerBaseAddress, this._CertificadoAlias, this._AuthorizerID, this._AuthorizerSecret, "2.16.840.1.101.3.4.2.1"); //SHA256-OID
                string finalSignature = qscdService.CreateSignature(hashToSign);
                // CreateSignature signals any failure with an empty string, so this check stops
                // before assembly and no output file is written.
                if (string.IsNullOrEmpty(finalSignature))
                {
                    m_Mensagem = "Falha ao encriptar o hash...";
                    return false;
                }

                string assembledDocument;
                if (!dsService.AssembleDocument(preAssembledDocument, finalSignature, out assembledDocument))
                {
                    m_Mensagem = "Falha ao processar o assembly.";
                    return false;
                }

                // The service returns the signed document in base64. It is decoded here and
                // written over any existing file at the output path.
                System.IO.File.WriteAllBytes(this._FileXMLSigned, System.Convert.FromBase64String(assembledDocument));

                m_Mensagem = "Documento XML assinado com sucesso em: " + Path.GetFullPath(this._FileXMLSigned);

                oRetVal = true;
            }
            catch (Exception ex)
            {
                m_Mensagem = "Erro:" + ex.Message + "\n" + ex.StackTrace;
                oRetVal = false;
            }

            return oRetVal;
        }

    }
}
