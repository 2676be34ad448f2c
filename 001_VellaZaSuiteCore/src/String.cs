using System.Text;

namespace VellaZa.Suite.Core
{
    /// <summary>
    /// Provides casing and cleaning utilities for strings.
    /// </summary>
    public class String
    {
        /// <summary>
        /// Shared so that calls in quick succession do not get the same seed.
        /// </summary>
        private static readonly System.Random random = new System.Random();

        /// <summary>
        /// Makes the letters alternately lower and upper case, starting with lower case, as in
        /// "aLtErNaTe".
        /// </summary>
        /// <param name="text">The text to convert.</param>
        /// <returns>The converted text; other characters are kept and do not count.</returns>
        public static string AlternateCase(string text)
        {
            if (text == null)
            {
                return null;
            }

            StringBuilder result = new StringBuilder(text.Length);
            bool upper = false;

            foreach (char c in text)
            {
                if (char.IsLetter(c))
                {
                    result.Append(upper ? char.ToUpper(c) : char.ToLower(c));
                    upper = !upper;
                }
                else
                {
                    result.Append(c);
                }
            }

            return result.ToString();
        }

        /// <summary>
        /// Makes the initial letter of the text upper case.
        /// </summary>
        /// <param name="text">The text to convert.</param>
        /// <returns>The text with its first letter in upper case.</returns>
        public static string CapitaliseInitial(string text)
        {
            if (text == null)
            {
                return null;
            }

            for (int i = 0; i < text.Length; i++)
            {
                if (char.IsLetter(text[i]))
                {
                    return text.Substring(0, i) + char.ToUpper(text[i]) + text.Substring(i + 1);
                }
            }

            return text;
        }

        /// <summary>
        /// Makes the first letter of each word upper case.
        /// </summary>
        /// <param name="text">The text to convert.</param>
        /// <param name="separators">The characters that separate words, or null for white space.</param>
        /// <returns>The text with each word's first letter in upper case.</returns>
        public static string CapitaliseWords(string text, char[] separators)
        {
            if (text == null)
            {
                return null;
            }

            StringBuilder result = new StringBuilder(text.Length);
            bool wordStart = true;

            foreach (char c in text)
            {
                bool separator = separators == null ? char.IsWhiteSpace(c) : System.Array.IndexOf(separators, c) >= 0;

                result.Append(wordStart ? char.ToUpper(c) : c);
                wordStart = separator;
            }

            return result.ToString();
        }

        /// <summary>
        /// Makes each letter upper or lower case at random.
        /// </summary>
        /// <param name="text">The text to convert.</param>
        /// <returns>The converted text.</returns>
        public static string RandomCase(string text)
        {
            if (text == null)
            {
                return null;
            }

            StringBuilder result = new StringBuilder(text.Length);

            lock (random)
            {
                foreach (char c in text)
                {
                    result.Append(random.Next(2) == 0 ? char.ToLower(c) : char.ToUpper(c));
                }
            }

            return result.ToString();
        }

        /// <summary>
        /// Removes every character that is not a digit.
        /// </summary>
        /// <param name="text">The text to clean.</param>
        /// <returns>The digits of the text, in order.</returns>
        public static string RemoveNonNumerics(string text)
        {
            if (text == null)
            {
                return null;
            }

            StringBuilder result = new StringBuilder(text.Length);

            foreach (char c in text)
            {
                if (c >= '0' && c <= '9')
                {
                    result.Append(c);
                }
            }

            return result.ToString();
        }
    }
}
