namespace VellaZa.Suite.Core
{
    /// <summary>
    /// Contains extra math functions related to numeric data.
    /// </summary>
    public class Numeric
    {
        /// <summary>
        /// Gets the smallest of two values.
        /// </summary>
        /// <param name="value1">An integer value to compare.</param>
        /// <param name="value2">Another integer value to compare.</param>
        /// <returns>The smallest of the two input values.</returns>
        public static int GetSmallest(int value1,
                                      int value2)
        {
            // When the values are equal, value2 is returned.
            if (value1 < value2)
            {
                return value1;
            }
            else
            {
                return value2;
            }
        }

        /// <summary>
        /// Gets the biggest of two values.
        /// </summary>
        /// <param name="value1">An integer value to compare.</param>
        /// <param name="value2">Another integer value to compare.</param>
        /// <returns>The biggest of the two input values.</returns>
        public static int GetBiggest(int value1,
                                     int value2)
        {
            if (value1 > value2)
            {
                return value1;
            }
            else
            {
                return value2;
            }
        }

        /// <summary>
        /// Gets a percentage of the total for the specified value.
        /// </summary>
        /// <param name="current">The value to extract a percentage of the total from.</param>
        /// <param name="total">The total that the value to calculate a percentage of.</param>
        /// <returns>The percentage amount.</returns>
        public static double GetPercentage(int current,
                                           int total)
        {
            // One of four gives 25; a total of zero gives Infinity, or NaN when current is also
            // zero.
            return ((double)current / total) * 100;
        }

        /// <summary>
        /// Checks to make sure the value is between the lower and upper bounds, and resets if necessary.
        /// </summary>
        /// <param name="value">The value to check.</param>
        /// <param name="lowerBound">The lower bound.</param>
        /// <param name="upperBound">The upper bound.</param>
        /// <returns>The bound-restricted value.</returns>
        public static int EnsureBetween(int value,
                                        int lowerBound,
                                        int upperBound)
        {
            int returnValue = value;

            // Both checks test the original value, so when lowerBound is greater than upperBound a
            // value above upperBound still ends up as upperBound.
            if (value < lowerBound)
            {
                returnValue = lowerBound;
            }

            if (value > upperBound)
            {
                returnValue = upperBound;
            }

            return returnValue;
        }

        /// <summary>
        /// Formats a byte amount into a suitable display form such as kilobytes, megabytes, etc.
        /// </summary>
        /// <param name="formatMask">The mask to use for formatting the string, i.e. "%s %u". "%s" will be replaced by the
        /// size amount. "%u" will be replaced with the units for the size amount.</param>
        /// <param name="bytes">A number of bytes to format.</param>
        /// <returns>The formatted data size amount, i.e. 2 KB, 4 GB, etc.. based on the value for %u.</returns>
        public static string FormatBytes(string formatMask,
                                         long bytes)
        {
            string units = "Bytes";
            string formattedLength;

            // The test is strictly greater than, so exactly 1024 stays "1,024 Bytes"; integer
            // division truncates, so 1536 gives 1 KB.
            if (bytes > 1024)
            {
                bytes = bytes / 1024;
                units = "KB";
            }

            if (bytes > 1024)
            {
                bytes = bytes / 1024;
                units = "MB";
            }

            // GB is the largest unit; bigger sizes appear as a large number of GB.
            if (bytes > 1024)
            {
                bytes = bytes / 1024;
                units = "GB";
            }

            // "N0" adds the current culture's group separators; a null mask throws.
            formattedLength = formatMask.Replace("%s", bytes.ToString("N0")).Replace("%u", units);

            return formattedLength;
        }
    }
}
