/*
 * Runs each library helper once on sample input and prints the results, encrypting a string and
 * then decrypting it with the same key and IV to show the round trip.
 */
using System;
using VellaZa.Suite.Core.Cryptography;

class Program
{
    static void Main()
    {
        // DecryptString must get the same key and IV that EncryptString used, or the text will not
        // come back.
        byte[] key = new byte[32], iv = new byte[16];
        string encrypted = Coding.EncryptString("textForge", key, iv);

        Console.WriteLine("MD5 of \"abc\":          " + Hashing.MD5HashString("abc"));
        Console.WriteLine("Base64 of \"Man\":       " + Coding.Base64Encode("Man"));
        Console.WriteLine("Rijndael encrypted:    " + encrypted);
        Console.WriteLine("Rijndael decrypted:    " + Coding.DecryptString(encrypted, key, iv));
        Console.WriteLine("1536000 bytes:         " + VellaZa.Suite.Core.Numeric.FormatBytes("%s %u", 1536000));
        Console.WriteLine("2 April 2008:          " + VellaZa.Suite.Core.Convert.DateTime.ReadableDateFormatUK(new DateTime(2008, 4, 2)));
    }
}
