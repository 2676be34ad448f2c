/*
 * Checks the numeric, conversion, hashing and Rijndael helpers with xUnit facts, asserting fixed
 * outputs and how each helper treats null, empty, missing or invalid input. Tests whose expected
 * strings depend on number or date formatting first set the current thread's culture.
 */
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Threading;
using Xunit;

namespace VellaZa.Suite.Core.Tests
{
    public class NumericTests
    {
        [Fact]
        public void SmallestBiggestAndBounds()
        {
            Assert.Equal(2, Numeric.GetSmallest(2, 3));
            Assert.Equal(3, Numeric.GetBiggest(2, 3));
            Assert.Equal(5, Numeric.EnsureBetween(1, 5, 10));
            Assert.Equal(10, Numeric.EnsureBetween(11, 5, 10));
            Assert.Equal(7, Numeric.EnsureBetween(7, 5, 10));
            Assert.Equal(25, Numeric.GetPercentage(1, 4));
            // Dividing by a zero whole yields infinity instead of an exception.
            Assert.True(double.IsInfinity(Numeric.GetPercentage(1, 0)));
        }

        [Fact]
        public void FormatBytesPicksTheUnitAboveEach1024()
        {
            // Digit grouping follows the current culture, so it is fixed here to get the comma in
            // "1,024".
            Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture;
            // Exactly 1024 stays in Bytes; the unit moves up only above 1024.
            Assert.Equal("1,024 Bytes", Numeric.FormatBytes("%s %u", 1024));
            // 1536 / 1024 = 1.5 is shown as 1, so the fraction is dropped.
            Assert.Equal("1 KB", Numeric.FormatBytes("%s %u", 1536));
            Assert.Equal("2 MB", Numeric.FormatBytes("%s %u", 2L * 1024 * 1024 + 5000));
            // The placeholders may come in either order: %u takes the unit, %s the size.
            Assert.Equal("GB: 3", Numeric.FormatBytes("%u: %s", 3L * 1024 * 1024 * 1024 + 1));
        }

        [Fact]
        public void DistanceAndIndexOfItem()
        {
            Assert.Equal(5, Math.DistanceBetweenPoints(new Point(0, 0), new Point(3, 4)));
            object item = "b";
            Assert.Equal(1, List.GetIndexOfItem(new List<object> { "a", item }, item));
            Assert.Equal(-1, List.GetIndexOfItem(new List<object> { "a" }, item));
            Assert.Equal(1, List.GetIndexOfItem(new List<int> { 1, 2 }, 2));
            // A separate string instance equal to "b" is found at 0, so items are matched by
            // equality, not by reference.
            Assert.Equal(0, List.GetIndexOfItem(new List<string> { new string('b', 1) }, item));
        }
    }

    public class ConvertTests
    {
        [Fact]
        public void ArraysConvertAndNullGivesNull()
        {
            Assert.Equal(new List<string> { "a", null }, Convert.Array.StringArrayToListArray(new[] { "a", null }));
            // Items become their ToString text, so true gives "True".
            Assert.Equal(new[] { "1", "True" }, Convert.Array.ArrayListToStringArray(new ArrayList { 1, true }));
            Assert.Equal(new[] { "x" }, Convert.Array.ListToStringArray(new List<string> { "x" }));
            Assert.Null(Convert.Array.StringArrayToListArray(null));
            Assert.Null(Convert.Array.ArrayListToStringArray(null));
            Assert.Null(Convert.Array.ListToStringArray(null));
        }

        [Fact]
        public void BooleansFollowVisualBasic()
        {
            // True maps to -1, the Visual Basic value, not 1.
            Assert.Equal(-1, Convert.Numeric.BooleanToValue(true));
            Assert.Equal(0, Convert.Numeric.BooleanToValue(false));
            Assert.True(Convert.Numeric.ValueToBoolean(1));
            Assert.False(Convert.Numeric.ValueToBoolean(0));
        }

        [Fact]
        public void ReadableDateFormatUKGivesTheDaysSuffix()
        {
            Thread.CurrentThread.CurrentCulture = new CultureInfo("en-GB");
            Assert.Equal("2nd April, 2008.", Convert.DateTime.ReadableDateFormatUK(new System.DateTime(2008, 4, 2)));
            // 11 ends in 1 yet takes "th", while 23 and 31 take "rd" and "st".
            Assert.Equal("11th May, 2009.", Convert.DateTime.ReadableDateFormatUK(new System.DateTime(2009, 5, 11)));
            Assert.Equal("23rd May, 2009.", Convert.DateTime.ReadableDateFormatUK(new System.DateTime(2009, 5, 23)));
            Assert.Equal("31st May, 2009.", Convert.DateTime.ReadableDateFormatUK(new System.DateTime(2009, 5, 31)));
        }
    }

    public class CryptographyTests
    {
        private static readonly byte[] Key = new byte[32];
        private static readonly byte[] IV = new byte[16];

        [Fact]
        public void Base64RoundTripsAndInvalidInputComesBack()
        {
            Assert.Equal("TWFu", Cryptography.Coding.Base64Encode("Man"));
            Assert.Equal("Man", Cryptography.Coding.Base64Decode("TWFu"));
            // Text that is not Base64 comes back unchanged instead of throwing.
            Assert.Equal("not base64!", Cryptography.Coding.Base64Decode("not base64!"));
            Assert.Equal("", Cryptography.Coding.Base64Encode(""));
            Assert.Null(Cryptography.Coding.Base64Decode(null));
        }

        [Fact]
        public void RijndaelDecryptsWhatItEncrypted()
        {
            string encrypted = Cryptography.Coding.EncryptString("secret text", Key, IV);

            Assert.NotEqual("secret text", encrypted);
            Assert.Equal("secret text", Cryptography.Coding.DecryptString(encrypted, Key, IV));
            Assert.Null(Cryptography.Coding.EncryptString(null, Key, IV));
            // Unlike Base64Decode, DecryptString lets a FormatException escape on input that is
            // not Base64.
            Assert.Throws<System.FormatException>(() => Cryptography.Coding.DecryptString("not base64!", Key, IV));
        }

        [Fact]
        public void HashesOfTextAndFiles()
        {
            // MD5Hash takes a file path, so the text is written to a temporary file first.
            string file = Path.GetTempFileName();
            File.WriteAllText(file, "abc");

            // The string and file hashes of the same three characters are expected to differ.
            Assert.Equal("CE1473CF80C6B3FDA8E3DFC006ADC315", Cryptography.Hashing.MD5HashString("abc"));
            Assert.Equal("900150983CD24FB0D6963F7D28E17F72", Cryptography.Hashing.MD5Hash(file));
            // A path that does not exist gives null instead of an exception.
            Assert.Null(Cryptography.Hashing.MD5Hash(file + ".missing"));
            // Empty text gives an empty string, not a digest.
            Assert.Equal("", Cryptography.Hashing.MD5HashString(""));
            // crc32 is used through an instance; its results are eight upper-case hex digits, and
            // an empty byte array gives all zeros.
            Assert.Equal("CBF43926", new Cryptography.Hashing.crc32().GetHashForString("123456789"));
            Assert.Equal("00000000", new Cryptography.Hashing.crc32().CRC(new byte[0]));
        }
    }
}
