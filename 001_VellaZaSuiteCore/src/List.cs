namespace VellaZa.Suite.Core
{
    /// <summary>
    /// Provides list related utilities.
    /// </summary>
    public class List
    {
        /// <summary>
        /// Finds and returns the index of the specified item in the specified collection.
        /// </summary>
        /// <param name="array">The collection to find the item in.</param>
        /// <param name="item">The item in the collection to find the index of.</param>
        /// <returns>The index of the item, or -1 if it is not in the collection.</returns>
        public static int GetIndexOfItem<T>(System.Collections.Generic.List<T> array, object item)
        {
            int i;

            i = 0;

            // A null list throws here.
            foreach (object obj in array)
            {
                // Equals compares values, so a boxed value type or an equal but distinct string
                // matches too.
                if (object.Equals(obj, item))
                {
                    return i;
                }
                i += 1;
            }

            return -1;
        }
    }
}
