namespace SignXMLSS.Communications.APIs
{
    /// <summary>
    /// Paths of the remote signing device (QSCD) API, relative to its base address.
    /// </summary>
    public static class QscdServiceAPIs
    {
        // Signs the hashes of a request authorised by a TOTP code.
        public const string Signature_Complete_Totp = "/api/signature/complete/totp";
    }
}
