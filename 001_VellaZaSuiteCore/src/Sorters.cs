using System.Collections.Generic;

namespace VellaZa.Suite.Core.Sorters
{
    /// <summary>
    /// Compares strings in natural order: runs of digits are compared by their value, so "a2"
    /// comes before "a10".
    /// </summary>
    public class NaturalSort : IComparer<string>
    {
        public int Compare(string x, string y)
        {
            if (x == null || y == null)
            {
                return x == null ? (y == null ? 0 : -1) : 1;
            }

            int i = 0, j = 0;

            while (i < x.Length && j < y.Length)
            {
                if (char.IsDigit(x[i]) && char.IsDigit(y[j]))
                {
                    int startX = i, startY = j;

                    while (i < x.Length && char.IsDigit(x[i])) i++;
                    while (j < y.Length && char.IsDigit(y[j])) j++;

                    // Leading zeros carry no value, and a longer run of digits is the bigger number.
                    string numberX = x.Substring(startX, i - startX).TrimStart('0');
                    string numberY = y.Substring(startY, j - startY).TrimStart('0');

                    if (numberX.Length != numberY.Length)
                    {
                        return numberX.Length < numberY.Length ? -1 : 1;
                    }

                    int result = string.CompareOrdinal(numberX, numberY);

                    if (result != 0)
                    {
                        return result;
                    }
                }
                else
                {
                    int result = string.Compare(x[i].ToString(), y[j].ToString(), System.StringComparison.CurrentCulture);

                    if (result != 0)
                    {
                        return result;
                    }

                    i++;
                    j++;
                }
            }

            return (x.Length - i).CompareTo(y.Length - j);
        }
    }

    /// <summary>
    /// Comparers for strings.
    /// </summary>
    public class String
    {
        /// <summary>
        /// Orders strings in descending order, the reverse of the default string comparison.
        /// </summary>
        public class SortDecending : IComparer<string>
        {
            public int Compare(string x, string y)
            {
                return Comparer<string>.Default.Compare(y, x);
            }
        }
    }
}
