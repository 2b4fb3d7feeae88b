/*
 * Checks that StringCipher's EncryptString128Bit changes the text and that DecryptString128Bit
 * gives it back with the same passphrase.
 */
using Xunit;

namespace checkmmp1.Tests
{
    public class StringCipherTests
    {
        [Fact]
        public void EncryptedTextDecryptsBackWithTheSamePassphrase()
        {
            var cipher = new cs4.StringCipher();
            string encrypted = cipher.EncryptString128Bit("26", "first passphrase");
            Assert.NotEqual("26", encrypted);
            Assert.Equal("26", cipher.DecryptString128Bit(encrypted, "first passphrase"));
        }

        [Fact]
        public void AnotherPassphraseDoesNotGiveTheTextBack()
        {
            var cipher = new cs4.StringCipher();
            string encrypted = cipher.EncryptString128Bit("some text", "first passphrase");
            string back = null;
            var error = Record.Exception(() => back = cipher.DecryptString128Bit(encrypted, "second passphrase"));
            // Decrypting with another passphrase passes whether it throws or returns different
            // text; only getting the original text back fails.
            Assert.True(error != null || back != "some text");
        }
    }
}
