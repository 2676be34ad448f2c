using System.Collections;

namespace VellaZa.Suite.Core.Convert
{
    /// <summary>
    /// Performs a variety of functions related to manipulating String and ArrayList arrays.
    /// </summary>
    public class Array
    {
        /// <summary>
        /// Converts a string array into a Generic List String.
        /// </summary>
        /// <param name="stringArray">A reference to the string array object to convert.</param>
        /// <returns>A reference to a Generic List String.</returns>
        public static System.Collections.Generic.List<string> StringArrayToListArray(string[] stringArray)
        {
            // Deal with just in case a null string array object gets sent in.
            if (stringArray == null)
            {
                // A null array gives null rather than an empty list, so callers must check for
                // both.
                return null;
            }

            // The list holds the same string references in the same order, and null elements are
            // carried over as they are.
            System.Collections.Generic.List<string> StringList = new System.Collections.Generic.List<string>();

            foreach (string arrayItem in stringArray)
            {
                StringList.Add(arrayItem);
            }

            return StringList;
        }

        /// <summary>
        /// Converts an ArrayList into a String Array.
        /// </summary>
        /// <param name="arrayList">A reference to the ArrayList object to convert.</param>
        /// <returns>A reference to a standard string array.</returns>
        public static string[] ArrayListToStringArray(ArrayList arrayList)
        {
            // Deal with just in case a null ArrayList object gets sent in.
            if (arrayList == null)
            {
                return null;
            }

            int i;

            // The array is sized from Count before the loop, so the index i stays inside the array
            // while the ArrayList is unchanged.
            string[] stringArray = new string[arrayList.Count];

            i = 0;
            // Each element goes through the Visual Basic conversion, so numbers, dates and other
            // non-string items are turned into their text form.
            foreach (object item in arrayList)
            {
                stringArray[i] = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(item);
                i = i + 1;
            }

            return stringArray;
        }

        /// <summary>
        /// Converts a List of String into a String Array.
        /// </summary>
        /// <param name="stringList">A reference to the List of String object to convert.</param>
        /// <returns>A reference to a standard string array.</returns>
        public static string[] ListToStringArray(System.Collections.Generic.List<string> stringList)
        {
            // Deal with just in case a null List object gets sent in.
            if (stringList == null)
            {
                return null;
            }

            int i;

            // Sized from Count so each element's position in the list is kept in the array.
            string[] stringArray = new string[stringList.Count];

            i = 0;
            foreach (string item in stringList)
            {
                stringArray[i] = item;
                i = i + 1;
            }

            return stringArray;
        }
    }
}
