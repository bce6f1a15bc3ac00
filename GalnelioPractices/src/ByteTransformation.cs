namespace Galnelio.Practices
{
    using System.IO;
    using System.IO.Compression;
    using System.Security.Cryptography;

    /// <summary>
    /// Bearbeitung von Byte-Transformationen.
    /// </summary>
    public abstract class ByteTransformation
    {
        #region Felder

        private readonly byte[] m_Key;

        private readonly byte[] m_Vektor;

        private TripleDESCryptoServiceProvider m_CryptoServiceProvider;

        #endregion

        /// <summary>
        /// Initialisiert eine neue instanz der Klasse <see cref="ByteTransformation" />.
        /// </summary>
        /// <param name="p_CryptoKey">Crypto key.</param>
        /// <param name="p_CryptoVektor">Crypto vector.</param>
        protected ByteTransformation(byte[] p_CryptoKey, byte[] p_CryptoVektor)
        {
            this.m_Key = p_CryptoKey;
            this.m_Vektor = p_CryptoVektor;
        }

        private TripleDESCryptoServiceProvider CryptoServiceProvider
        {
            get
            {
                return this.m_CryptoServiceProvider ??
                       (this.m_CryptoServiceProvider = new TripleDESCryptoServiceProvider());
            }
        }

        private static byte[] TransformForCryptography(byte[] p_Input, ICryptoTransform p_CryptoTransform)
        {
            var memoryStream = new MemoryStream();
            var cryptoStream = new CryptoStream(memoryStream, p_CryptoTransform, CryptoStreamMode.Write);

            cryptoStream.Write(p_Input, 0, p_Input.Length);
            cryptoStream.FlushFinalBlock();

            memoryStream.Position = 0;
            byte[] result = memoryStream.ToArray();

            memoryStream.Close();
            cryptoStream.Close();

            return result;
        }

        /// <summary>
        /// Verschlüsselt die angegebenen Bytes.
        /// </summary>
        /// <param name="p_InputDecrypted">Unverschlüsselt zu den Bytes.</param>
        /// <returns>Verschlüsselte Bytes.</returns>
        public byte[] Encrypt(byte[] p_InputDecrypted)
        {
            return Encrypt(p_InputDecrypted, this.CryptoServiceProvider.CreateEncryptor(this.m_Key, this.m_Vektor));
        }

        /// <summary>
        /// Entschlüsselt die angegebenen Bytes.
        /// </summary>
        /// <param name="p_InputEncrypted">Verschlüsselte Bytes.</param>
        /// <returns>Unverschlüsselt die Bytes.</returns>
        public byte[] Decrypt(byte[] p_InputEncrypted)
        {
            return Decrypt(p_InputEncrypted, this.CryptoServiceProvider.CreateDecryptor(this.m_Key, this.m_Vektor));
        }

        /// <summary>
        /// Verschlüsselt die angegebenen Daten.
        /// </summary>
        /// <param name="p_InputDecrypted">Unverschlüsselt zu den Bytes.</param>
        /// <param name="p_CryptoTransform">Crypto transform.</param>
        /// <returns>Array of byte.</returns>
        public static byte[] Encrypt(byte[] p_InputDecrypted, ICryptoTransform p_CryptoTransform)
        {
            return TransformForCryptography(p_InputDecrypted, p_CryptoTransform);
        }

        /// <summary>
        /// Entschlüsselt die angegebenen Daten.
        /// </summary>
        /// <param name="p_InputEncrypted">Verschlüsselte Bytes.</param>
        /// <param name="p_CryptoTransform">Crypto transform.</param>
        /// <returns>Array of byte.</returns>
        public static byte[] Decrypt(byte[] p_InputEncrypted, ICryptoTransform p_CryptoTransform)
        {
            return TransformForCryptography(p_InputEncrypted, p_CryptoTransform);
        }

        /// <summary>
        /// Daten komprimieren.
        /// </summary>
        /// <param name="p_Input">Array of byte.</param>
        /// <returns>Array of byte.</returns>
        public static byte[] Compress(byte[] p_Input)
        {
            var memoryStream = new MemoryStream();
            var gZipStream = new GZipStream(memoryStream, CompressionMode.Compress, true);

            gZipStream.Write(p_Input, 0, p_Input.Length);
            gZipStream.Close();

            return memoryStream.ToArray();
        }

        /// <summary>
        /// Daten dekomprimieren.
        /// </summary>
        /// <param name="p_Input">Array of byte.</param>
        /// <returns>Array of byte.</returns>
        public static byte[] Decompress(byte[] p_Input)
        {
            var memoryStreamData = new MemoryStream();
            memoryStreamData.Write(p_Input, 0, p_Input.Length);
            memoryStreamData.Position = 0;
            var gZipStream = new GZipStream(memoryStreamData, CompressionMode.Decompress, true);

            var memoryStream = new MemoryStream();
            var buffer = new byte[1024];
            while (true)
            {
                int countRead = gZipStream.Read(buffer, 0, buffer.Length);
                if (countRead <= 0)
                {
                    break;
                }

                memoryStream.Write(buffer, 0, countRead);
            }
            gZipStream.Close();

            return memoryStream.ToArray();
        }
    }
}
