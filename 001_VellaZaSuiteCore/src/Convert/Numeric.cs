namespace VellaZa.Suite.Core.Convert
{
    /// <summary>
    /// Performs a variety of conversions relating to numeric data.
    /// </summary>
    public class Numeric
    {
        /// <summary>
        /// Converts a Boolean value into an Integer.
        /// </summary>
        /// <param name="value">The value to convert.</param>
        /// <returns>The converted integer value.</returns>
        public static int BooleanToValue(bool value)
        {
            if (value)
            {
                // True maps to -1, the Visual Basic integer value of True, not to 1.
                return -1;
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// Converts an Integer value into a Boolean.
        /// </summary>
        /// <param name="value">The value to convert.</param>
        /// <returns>The converted Boolean value.</returns>
        public static bool ValueToBoolean(int value)
        {
            // Any non-zero value is true, so both -1 and 1 come back as true and BooleanToValue
            // round-trips.
            return (value != 0);
        }
    }
}
