using System;
using System.Linq;
using SolvoLor;
using Xunit;

namespace Tests.CSharp
{
    public class SolvoLorTests
    {
        [Fact]
        public void AesRoundTripsStringsAndBytes()
        {
            var aes = new TBAes("0123456789ABCDEF", "FEDCBA9876543210");
            var data = Enumerable.Range(0, 300).Select(i => (byte)i).ToArray();
            var sealedText = aes.Encrypt("a protected value");
            Assert.NotEqual("a protected value", sealedText);
            Assert.Equal("a protected value", aes.Decrypt(sealedText));
            Assert.Equal("Zürich, 5 €", aes.Decrypt(aes.Encrypt("Zürich, 5 €")));
            Assert.Equal(data, aes.Decrypt(aes.Encrypt(data)));
        }

        [Fact]
        public void TripleDesRoundTrips()
        {
            var des = new TBTripleDes("0123456789ABCDEFGHIJKLMN", "ABCDEFGH");
            Assert.Equal("row 42, Zürich", des.Decrypt(des.Encrypt("row 42, Zürich")));
        }

        [Fact]
        public void Base32RoundTripsAndRefusesForeignCharacters()
        {
            var b32 = new TBBase32();
            var data = new byte[] { 0, 1, 2, 250, 251, 252, 253, 254, 255, 17 };
            var text = b32.ToBase32String(data);
            Assert.Equal(data, b32.FromBase32String(text));
            Assert.Equal(data, b32.FromBase32String(text.ToLowerInvariant()));
            Assert.Throws<Exception>(() => b32.FromBase32String("!!"));
        }
    }
}
