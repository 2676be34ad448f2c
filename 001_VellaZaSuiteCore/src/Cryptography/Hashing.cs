using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;

namespace VellaZa.Suite.Core.Cryptography
{
    /// <summary>
    /// Provides a layer of abstraction over the .NET cryptography API for file and text hashing.
    /// </summary>
    public class Hashing
    {
        /// <summary>
        /// Creates an MD5 hash from a file and returns it as a hexadecimal string.
        /// </summary>
        /// <param name="fileName">The file to create a hash from. Must not be null or an empty string.</param>
        /// <returns>An MD5 hash as a hexadecimal string if successful, or null if an error occured along the way.</returns>
        public static string MD5Hash(string fileName)
        {
            if (fileName == null)
            {
                return null;
            }

            // An empty name gives "" while a failure gives null, so callers can tell the two
            // apart.
            if (fileName.Length == 0)
            {
                return "";
            }

            string md5Hash;

            try
            {
                byte[] data;

                // The file is closed even when reading it throws.
                using (FileStream fs = new System.IO.FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read))
                {
                    MD5CryptoServiceProvider md5 = new MD5CryptoServiceProvider();
                    data = md5.ComputeHash(fs);
                }

                // Format and remove hyphens.
                string temp = BitConverter.ToString(data);
                // BitConverter writes "AB-CD-..." pairs; with the hyphens removed the result is 32
                // hex characters.
                temp = temp.Replace("-", "").ToUpper();

                md5Hash = temp;
            }
            catch (Exception)
            {
                md5Hash = null;
            }

            return md5Hash;
        }

        /// <summary>
        /// Creates an MD5 hash from text and returns it as a hexadecimal string.
        /// </summary>
        /// <param name="text">The text to create a hash from.</param>
        /// <returns>An MD5 hash as a hexadecimal string.</returns>
        public static string MD5HashString(string text)
        {
            if (text == null)
            {
                return null;
            }

            if (text.Length == 0)
            {
                return "";
            }

            byte[] data;
            byte[] hash;

            // Text is hashed as UTF-16 little-endian bytes, so the result differs from
            // Sha1HashString, which hashes UTF-8.
            UnicodeEncoding encoder = new UnicodeEncoding();

            data = encoder.GetBytes(text);

            MD5CryptoServiceProvider cryptoProcessor = new MD5CryptoServiceProvider();

            hash = cryptoProcessor.ComputeHash(data);

            string hex = "";
            string hash2 = "";

            foreach (byte by in hash)
            {
                hex = Microsoft.VisualBasic.Conversion.Hex(by);

                // Hex drops the leading zero, e.g. 0x0A gives "A", which is padded to "0a" so that
                // every byte takes two characters.
                if (hex.Length == 1)
                {
                    hash2 += "0";
                    hash2 += hex.ToLower();
                }
                else
                {
                    hash2 += hex.ToLower();
                }
            }

            // The whole string is upper-cased, giving the same case as MD5Hash for the same bytes.
            return hash2.ToUpper();
        }

        /// <summary>
        /// Creates an SHA-1 hash from a file and returns it as a hexadecimal string.
        /// </summary>
        /// <param name="fileName">The file to create a hash from. Must not be null or an empty string.</param>
        /// <returns>An SHA-1 hash as a hexadecimal string if successful, or null if an error occured along the way.</returns>
        public static string Sha1Hash(string fileName)
        {
            if (fileName == null)
            {
                return null;
            }

            if (fileName.Length == 0)
            {
                return "";
            }

            string returnValue;

            try
            {
                SHA1CryptoServiceProvider sha1 = new SHA1CryptoServiceProvider();

                // FileShare.Read lets other readers open the file while it is being hashed; 16384
                // is the read buffer size in bytes. The file is closed even when reading it throws.
                using (FileStream fileStream = new FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.Read, 16384))
                {
                    sha1.ComputeHash(fileStream);
                }

                // Hash holds the result of the last ComputeHash call on this instance.
                byte[] hash = sha1.Hash;

                StringBuilder formatted = new StringBuilder();

                foreach (byte b in hash)
                {
                    // "X2" writes two upper-case digits per byte, so a SHA-1 hash becomes 40
                    // characters.
                    formatted.Append(string.Format("{0:X2}", b));
                }

                returnValue = formatted.ToString().ToUpper();
            }
            catch (Exception)
            {
                returnValue = null;
            }

            return returnValue;
        }

        /// <summary>
        /// Creates an SHA-1 hash from text and returns it as a hexadecimal string.
        /// </summary>
        /// <param name="text">The text to create a hash from.</param>
        /// <returns>An SHA-1 hash as a hexadecimal string if successful, or an empty string if an error occured along the way.</returns>
        public static string Sha1HashString(string text)
        {
            if (text == null)
            {
                return null;
            }

            if (text.Length == 0)
            {
                return "";
            }

            byte[] data = new byte[text.Length + 1];
            // Text is hashed as UTF-8, unlike MD5HashString, which hashes UTF-16.
            data = Encoding.UTF8.GetBytes(text);

            try
            {
                SHA1CryptoServiceProvider sha1 = new SHA1CryptoServiceProvider();

                sha1.ComputeHash(data);

                byte[] hash = sha1.Hash;

                StringBuilder formatted = new StringBuilder();

                foreach (byte b in hash)
                {
                    formatted.Append(string.Format("{0:X2}", b));
                }

                return formatted.ToString().ToUpper();
            }
            catch (Exception)
            {
            }

            // A failure here gives an empty string, not the null the file-based methods return.
            return "";
        }

        /// <summary>
        /// Creates an SHA-256 hash from a file and returns it as a hexadecimal string.
        /// </summary>
        /// <param name="fileName">The file to create a hash from. Must not be null or an empty string.</param>
        /// <returns>An SHA-256 hash as a hexadecimal string if successful, or null if an error occured along the way.</returns>
        public static string Sha256Hash(string fileName)
        {
            if (fileName == null)
            {
                return null;
            }

            if (fileName.Length == 0)
            {
                return "";
            }

            string returnValue;

            try
            {
                SHA256Managed sha256 = new SHA256Managed();

                using (FileStream fileStream = new FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.Read, 16384))
                {
                    sha256.ComputeHash(fileStream);
                }

                byte[] hash = sha256.Hash;

                StringBuilder formatted = new StringBuilder();

                foreach (byte b in hash)
                {
                    formatted.Append(string.Format("{0:X2}", b));
                }

                // 32 bytes at two digits each give 64 hex characters.
                returnValue = formatted.ToString().ToUpper();
            }
            catch (Exception)
            {
                returnValue = null;
            }

            return returnValue;
        }

        /// <summary>
        /// Creates an SHA-384 hash from a file and returns it as a hexadecimal string.
        /// </summary>
        /// <param name="fileName">The file to create a hash from. Must not be null or an empty string.</param>
        /// <returns>An SHA-384 hash as a hexadecimal string if successful, or null if an error occured along the way.</returns>
        public static string Sha384Hash(string fileName)
        {
            if (fileName == null)
            {
                return null;
            }

            if (fileName.Length == 0)
            {
                return "";
            }

            string returnValue;

            try
            {
                SHA384Managed sha384 = new SHA384Managed();

                using (FileStream fileStream = new FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.Read, 16384))
                {
                    sha384.ComputeHash(fileStream);
                }

                byte[] hash = sha384.Hash;

                StringBuilder formatted = new StringBuilder();

                foreach (byte b in hash)
                {
                    formatted.Append(string.Format("{0:X2}", b));
                }

                // 48 bytes at two digits each give 96 hex characters.
                returnValue = formatted.ToString().ToUpper();
            }
            catch (Exception)
            {
                returnValue = null;
            }

            return returnValue;
        }

        /// <summary>
        /// Creates an SHA-512 hash from a file and returns it as a hexadecimal string.
        /// </summary>
        /// <param name="fileName">The file to create a hash from. Must not be null or an empty string.</param>
        /// <returns>An SHA-512 hash as a hexadecimal string if successful, or null if an error occured along the way.</returns>
        public static string Sha512Hash(string fileName)
        {
            if (fileName == null)
            {
                return null;
            }

            if (fileName.Length == 0)
            {
                return "";
            }

            string returnValue;

            try
            {
                SHA512Managed sha512 = new SHA512Managed();

                using (FileStream fileStream = new FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.Read, 16384))
                {
                    sha512.ComputeHash(fileStream);
                }

                byte[] hash = sha512.Hash;

                StringBuilder formatted = new StringBuilder();

                foreach (byte b in hash)
                {
                    formatted.Append(string.Format("{0:X2}", b));
                }

                // 64 bytes at two digits each give 128 hex characters.
                returnValue = formatted.ToString().ToUpper();
            }
            catch (Exception)
            {
                returnValue = null;
            }

            return returnValue;
        }

        /// <summary>
        /// Provides CRC32 hashing of files or strings and returns it as a hexadecimal string.
        /// </summary>
        public class crc32
        {
            #region "Private Declarations"

            /// <summary>
            /// The lookup is indexed by a value from 0 to 255, taken from the low byte of the
            /// running value combined with the input byte.
            /// </summary>
            private static readonly ulong[] crcLookup = new ulong[] {
                0ul, 1996959894ul, 3993919788ul, 2567524794ul, 124634137ul, 1886057615ul, 3915621685ul, 2657392035ul,
                249268274ul, 2044508324ul, 3772115230ul, 2547177864ul, 162941995ul, 2125561021ul, 3887607047ul, 2428444049ul,
                498536548ul, 1789927666ul, 4089016648ul, 2227061214ul, 450548861ul, 1843258603ul, 4107580753ul, 2211677639ul,
                325883990ul, 1684777152ul, 4251122042ul, 2321926636ul, 335633487ul, 1661365465ul, 4195302755ul, 2366115317ul,
                997073096ul, 1281953886ul, 3579855332ul, 2724688242ul, 1006888145ul, 1258607687ul, 3524101629ul, 2768942443ul,
                901097722ul, 1119000684ul, 3686517206ul, 2898065728ul, 853044451ul, 1172266101ul, 3705015759ul, 2882616665ul,
                651767980ul, 1373503546ul, 3369554304ul, 3218104598ul, 565507253ul, 1454621731ul, 3485111705ul, 3099436303ul,
                671266974ul, 1594198024ul, 3322730930ul, 2970347812ul, 795835527ul, 1483230225ul, 3244367275ul, 3060149565ul,
                1994146192ul, 31158534ul, 2563907772ul, 4023717930ul, 1907459465ul, 112637215ul, 2680153253ul, 3904427059ul,
                2013776290ul, 251722036ul, 2517215374ul, 3775830040ul, 2137656763ul, 141376813ul, 2439277719ul, 3865271297ul,
                1802195444ul, 476864866ul, 2238001368ul, 4066508878ul, 1812370925ul, 453092731ul, 2181625025ul, 4111451223ul,
                1706088902ul, 314042704ul, 2344532202ul, 4240017532ul, 1658658271ul, 366619977ul, 2362670323ul, 4224994405ul,
                1303535960ul, 984961486ul, 2747007092ul, 3569037538ul, 1256170817ul, 1037604311ul, 2765210733ul, 3554079995ul,
                1131014506ul, 879679996ul, 2909243462ul, 3663771856ul, 1141124467ul, 855842277ul, 2852801631ul, 3708648649ul,
                1342533948ul, 654459306ul, 3188396048ul, 3373015174ul, 1466479909ul, 544179635ul, 3110523913ul, 3462522015ul,
                1591671054ul, 702138776ul, 2966460450ul, 3352799412ul, 1504918807ul, 783551873ul, 3082640443ul, 3233442989ul,
                3988292384ul, 2596254646ul, 62317068ul, 1957810842ul, 3939845945ul, 2647816111ul, 81470997ul, 1943803523ul,
                3814918930ul, 2489596804ul, 225274430ul, 2053790376ul, 3826175755ul, 2466906013ul, 167816743ul, 2097651377ul,
                4027552580ul, 2265490386ul, 503444072ul, 1762050814ul, 4150417245ul, 2154129355ul, 426522225ul, 1852507879ul,
                4275313526ul, 2312317920ul, 282753626ul, 1742555852ul, 4189708143ul, 2394877945ul, 397917763ul, 1622183637ul,
                3604390888ul, 2714866558ul, 953729732ul, 1340076626ul, 3518719985ul, 2797360999ul, 1068828381ul, 1219638859ul,
                3624741850ul, 2936675148ul, 906185462ul, 1090812512ul, 3747672003ul, 2825379669ul, 829329135ul, 1181335161ul,
                3412177804ul, 3160834842ul, 628085408ul, 1382605366ul, 3423369109ul, 3138078467ul, 570562233ul, 1426400815ul,
                3317316542ul, 2998733608ul, 733239954ul, 1555261956ul, 3268935591ul, 3050360625ul, 752459403ul, 1541320221ul,
                2607071920ul, 3965973030ul, 1969922972ul, 40735498ul, 2617837225ul, 3943577151ul, 1913087877ul, 83908371ul,
                2512341634ul, 3803740692ul, 2075208622ul, 213261112ul, 2463272603ul, 3855990285ul, 2094854071ul, 198958881ul,
                2262029012ul, 4057260610ul, 1759359992ul, 534414190ul, 2176718541ul, 4139329115ul, 1873836001ul, 414664567ul,
                2282248934ul, 4279200368ul, 1711684554ul, 285281116ul, 2405801727ul, 4167216745ul, 1634467795ul, 376229701ul,
                2685067896ul, 3608007406ul, 1308918612ul, 956543938ul, 2808555105ul, 3495958263ul, 1231636301ul, 1047427035ul,
                2932959818ul, 3654703836ul, 1088359270ul, 936918000ul, 2847714899ul, 3736837829ul, 1202900863ul, 817233897ul,
                3183342108ul, 3401237130ul, 1404277552ul, 615818150ul, 3134207493ul, 3453421203ul, 1423857449ul, 601450431ul,
                3009837614ul, 3294710456ul, 1567103746ul, 711928724ul, 3020668471ul, 3272380065ul, 1510334235ul, 755167117ul };

            /// <summary>
            /// Strings are turned into Windows-1252 bytes, so characters outside that code page are
            /// hashed as their fallback byte.
            /// </summary>
            private static readonly System.Text.Encoding encoder = System.Text.Encoding.GetEncoding(1252);
            /// <summary>
            /// The running value starts at all ones and is XORed with all ones again at the end.
            /// </summary>
            private static readonly ulong poly = 0xFFFFFFFFUL;

            #endregion

            /// <summary>
            /// Creates a CRC32 hash from a file and returns it as a hexadecimal string.
            /// </summary>
            /// <param name="fileName">The file to create a hash from.</param>
            /// <returns>A CRC32 hash as a hexadecimal string if successful, or null if an error occured along the way.</returns>
            public string CRC(string fileName)
            {
                // Any failure, including a missing or locked file, gives null.
                try
                {
                    using (System.IO.FileStream st = new System.IO.FileStream(fileName,
                                                                              System.IO.FileMode.Open,
                                                                              System.IO.FileAccess.Read,
                                                                              System.IO.FileShare.Read))
                    {
                        return CRC(st);
                    }
                }
                catch (Exception)
                {
                }

                return null;
            }

            /// <summary>
            /// Creates a CRC32 hash from a whole stream and returns it as a hexadecimal string.
            /// </summary>
            /// <param name="st">The stream to create a hash from.</param>
            /// <returns>A CRC32 hash as a hexadecimal string.</returns>
            public string CRC(System.IO.Stream st)
            {
                // The whole stream is hashed from position 0, whatever its current position is.
                return CRC(st, 0, st.Length);
            }

            /// <summary>
            /// Creates a CRC32 hash from a part of a stream and returns it as a hexadecimal string.
            /// </summary>
            /// <param name="st">The stream to create a hash from.</param>
            /// <param name="beginPosition">The position in the stream to start at.</param>
            /// <param name="length">The number of bytes to include.</param>
            /// <returns>A CRC32 hash as a hexadecimal string.</returns>
            public string CRC(System.IO.Stream st, long beginPosition, long length)
            {
                ulong c;
                long len;
                long i;
                ulong crcValue = poly;

                long origPos = st.Position;

                // Get the ending position of the stream from the beginning + the length.
                len = beginPosition + length;

                // A range that runs past the end of the stream throws before any byte is read.
                if (len > st.Length)
                {
                    throw new Exception("Out of bounds. beginposition + length is greater than the length of the Stream.");
                }

                try
                {
                    // The caller's position is saved above and put back after hashing, so the
                    // stream is left where it was.
                    st.Position = beginPosition;
                    System.IO.BufferedStream b = new System.IO.BufferedStream(st);
                    for (i = beginPosition; i <= (len - 1); i++)
                    {
                        // ReadByte gives -1 at the end of the stream; ToByte then throws, and the
                        // error, like a read error, reaches the caller instead of a partial CRC.
                        c = System.Convert.ToByte(b.ReadByte());
                        crcValue = (crcValue >> 8) ^ crcLookup[(crcValue & 0xFF) ^ c];
                    }
                }
                finally
                {
                    st.Position = origPos;
                }

                // "X8" pads to eight hex digits; an empty input gives "00000000", since all ones
                // XOR all ones is zero.
                return System.Convert.ToInt64(crcValue ^ poly).ToString("X8").ToUpper();
            }

            /// <summary>
            /// Creates a CRC32 hash from text and returns it as a hexadecimal string.
            /// </summary>
            /// <param name="text">The text to create a hash from.</param>
            /// <returns>A CRC32 hash as a hexadecimal string.</returns>
            public string GetHashForString(string text)
            {
                // A null string throws from GetBytes; there is no null check here.
                byte[] b = encoder.GetBytes(text);
                return CRC(b);
            }

            /// <summary>
            /// Creates a CRC32 hash from a byte array and returns it as a hexadecimal string.
            /// </summary>
            /// <param name="by">The bytes to create a hash from.</param>
            /// <returns>A CRC32 hash as a hexadecimal string.</returns>
            public string CRC(byte[] by)
            {
                // Length of byte array.
                long l = by.Length;

                // Calculated CRC value.
                ulong c;
                ulong crcValue = poly;

                long i;

                // An empty array skips the loop and gives "00000000".
                for (i = 0; i <= (l - 1); i++)
                {
                    c = by[i];
                    crcValue = (crcValue >> 8) ^ crcLookup[(crcValue & 0xFF) ^ c];
                }

                return System.Convert.ToInt64(crcValue ^ poly).ToString("X8").ToUpper();
            }
        }
    }
}
