/*
 * Tests ByteTransformation as round trips: Encrypt then Decrypt, and Compress then Decompress.
 */
using System.Linq;
using System.Security.Cryptography;
using System.Text;
using Xunit;

namespace Galnelio.Practices.Tests
{
    public class ByteTransformationTests
    {
        private class Transformation : ByteTransformation
        {
            /// <summary>
            /// The key is 24 consecutive byte values starting at keyStart, with a fixed 8-byte
            /// second array, so instances with different keyStart values hold different keys.
            /// </summary>
            public Transformation(byte keyStart)
                : base(Enumerable.Range(keyStart, 24).Select(i => (byte)i).ToArray(), new byte[] { 1, 2, 3, 4, 5, 6, 7, 8 })
            {
            }
        }

        private static readonly byte[] s_Text = Encoding.UTF8.GetBytes("Galnelio Einspeisevergütung 2013, Galnelio Einspeisevergütung 2014");

        [Fact]
        public void EncryptThenDecrypt_GivesTheInputBack()
        {
            var transformation = new Transformation(11);

            byte[] encrypted = transformation.Encrypt(s_Text);

            // Only the first s_Text.Length bytes are compared, since the encrypted array can be
            // longer than the input.
            Assert.NotEqual(s_Text, encrypted.Take(s_Text.Length));
            Assert.Equal(s_Text, transformation.Decrypt(encrypted));
        }

        [Fact]
        public void Decrypt_WithAnotherKey_Throws()
        {
            byte[] encrypted = new Transformation(11).Encrypt(s_Text);

            Assert.ThrowsAny<CryptographicException>(() => new Transformation(101).Decrypt(encrypted));
        }

        [Fact]
        public void CompressThenDecompress_GivesTheInputBack()
        {
            byte[] input = Enumerable.Repeat(s_Text, 100).SelectMany(b => b).ToArray();

            byte[] compressed = ByteTransformation.Compress(input);

            // A hundredfold repetition must shrink to less than a tenth of its size.
            Assert.True(compressed.Length < input.Length / 10);
            Assert.Equal(input, ByteTransformation.Decompress(compressed));
        }
    }
}
