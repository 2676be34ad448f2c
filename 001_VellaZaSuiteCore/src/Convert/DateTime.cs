namespace VellaZa.Suite.Core.Convert
{
    /// <summary>
    /// Contains utilities that are related to the System.DateTime class.
    /// </summary>
    public class DateTime
    {
        /// <summary>
        /// Parses the passed in date object into British English readable string format, i.e. 2nd April, 2008.
        /// </summary>
        /// <param name="date">A DateTime object to convert to a British English readable string.</param>
        /// <returns>The British English readable string version of the input date.</returns>
        public static string ReadableDateFormatUK(System.DateTime date)
        {
            string dateString;
            string lastChar;

            // Day has no leading zero, so the suffix is worked out from the plain number, e.g. 2
            // gives "2".
            dateString = date.Day.ToString();
            lastChar = dateString.Substring(dateString.Length - 1, 1);

            if (date.Day < 10 && date.Day > 20)
            {
                switch (lastChar)
                {
                    case "1":
                        dateString += "st ";
                        break;

                    case "2":
                        dateString += "nd ";
                        break;

                    case "3":
                        dateString += "rd ";
                        break;

                    default:
                        dateString += "th ";
                        break;
                }
            }
            else
            {
                // Only 1, 2, 3, 21, 22, 23 and 31 get "st", "nd" or "rd"; every other day,
                // including 11, 12 and 13, gets "th", e.g. 22 gives "22nd ".
                switch (date.Day)
                {
                    case 1:
                        dateString += "st ";
                        break;

                    case 2:
                        dateString += "nd ";
                        break;

                    case 3:
                        dateString += "rd ";
                        break;

                    case 21:
                        dateString += "st ";
                        break;

                    case 22:
                        dateString += "nd ";
                        break;

                    case 23:
                        dateString += "rd ";
                        break;

                    case 31:
                        dateString += "st ";
                        break;

                    default:
                        dateString += "th ";
                        break;
                }
            }

            // "MMMM" gives the full month name in the current culture, so 2 April 2008 becomes
            // "2nd April, 2008.".
            dateString = dateString + date.ToString("MMMM") + ", " + date.Year + ".";

            return dateString;
        }
    }
}
