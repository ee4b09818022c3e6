using System;
using System.Diagnostics;
using System.IO;
using System.Security.Cryptography.X509Certificates;
using System.Security.Cryptography.Xml;
using System.Threading;
using System.Xml;
using SignXMLSS.Xml;
using Xunit;

namespace SignXMLSSXml.Tests
{
    // Signs through the stand-in stubs/SigningServices: local service on localhost:56016, QSCD on 127.0.0.1:56017.
    public class XmlManagerTests : IDisposable
    {
        const string Secret = "JBFHX9CSUMMI2IFV", Token = "token-teste", Alias = "teste";
        readonly string _dir = Path.Combine(Path.GetTempPath(), "signxmlss-" + Guid.NewGuid().ToString("N"));
        Process _stub;

        string Source => Path.Combine(_dir, "fatura.xml");
        string Signed => Path.Combine(_dir, "fatura-assinada.xml");
        string Certificate => Path.Combine(_dir, "teste.pfx.cer"); // made by the stand-in with teste.pfx

        public XmlManagerTests()
        {
            Directory.CreateDirectory(_dir);
            File.WriteAllText(Source, "<?xml version=\"1.0\" encoding=\"UTF-8\"?>\n<Documento xmlns=\"urn:teste\" xmlns:x=\"urn:x\">\n  <Numero>FT 1/1</Numero>\n  <x:Total>12.30</x:Total>\n</Documento>\n");
            // The QSCD address is set as a process-wide environment variable, so it stays set for
            // every later test.
            Environment.SetEnvironmentVariable("SIGNXMLSS_QSCD_ADDRESS", "http://127.0.0.1:56017");
        }

        void StartStub()
        {
            string root = AppDomain.CurrentDomain.BaseDirectory;
            while (!Directory.Exists(Path.Combine(root, "stubs"))) root = Path.GetDirectoryName(root);
            string dll = Directory.GetFiles(Path.Combine(root, "stubs", "SigningServices", "bin"), "SigningServices.dll", SearchOption.AllDirectories)[0];
            var ready = new ManualResetEventSlim();
            _stub = new Process { StartInfo = new ProcessStartInfo("dotnet", $"\"{dll}\" \"{Path.Combine(_dir, "teste.pfx")}\" {Alias} {Token} autorizador {Secret}")
                { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true } };
            _stub.OutputDataReceived += (s, e) => { if (e.Data == "ready") ready.Set(); };
            // Stderr is read and discarded so the child cannot block on a full pipe.
            _stub.ErrorDataReceived += (s, e) => { };
            _stub.Start();
            _stub.BeginOutputReadLine();
            _stub.BeginErrorReadLine();
            Assert.True(ready.Wait(60000), "the signing stand-in did not start");
        }

        XmlManager Manager(string secret, string chain) => new XmlManager(true, "autorizador", secret, Token, chain, Alias, Source, Signed);

        [Fact]
        public void Sign_WritesSignedXmlThatVerifies()
        {
            StartStub();
            XmlManager manager = Manager(Secret, Certificate);
            Assert.True(manager.Sign(), manager.Mensagem);
            Assert.Equal("Documento XML assinado com sucesso em: " + Path.GetFullPath(Signed), manager.Mensagem);
            // Whitespace is kept as written, since dropping it would change the signed content and
            // the digest.
            var document = new XmlDocument { PreserveWhitespace = true };
            document.Load(Signed);
            var signedXml = new SignedXml(document);
            signedXml.LoadXml((XmlElement)document.GetElementsByTagName("Signature", SignedXml.XmlDsigNamespaceUrl)[0]);
            // With true, only the signature is checked against the certificate's key, not its
            // chain.
            Assert.True(signedXml.CheckSignature(new X509Certificate2(Certificate), true));
        }

        [Fact]
        public void Sign_WrongTotpSecret_Fails()
        {
            StartStub();
            XmlManager manager = Manager("GEZDGNBVGY3TQOJQ", Certificate);
            Assert.False(manager.Sign());
            Assert.Equal("Falha ao encriptar o hash...", manager.Mensagem);
        }

        [Fact]
        public void Sign_LocalServiceDown_Fails()
        {
            // StartStub is not called, so the failure comes from the local service step, before
            // any chain use.
            XmlManager manager = Manager(Secret, Source); // any readable chain file: nothing answers on 56016
            Assert.False(manager.Sign());
            Assert.Equal("Falha ao processar a chave hash...", manager.Mensagem);
        }

        public void Dispose()
        {
            if (_stub != null)
            {
                // The child is killed only if still running, and WaitForExit ensures it is gone
                // before the folder is deleted.
                if (!_stub.HasExited) _stub.Kill();
                _stub.WaitForExit();
                _stub.Dispose();
            }
            Directory.Delete(_dir, true);
        }
    }
}
