using System.Drawing;

namespace VellaZa.Suite.Core
{
    /// <summary>
    /// Provides math related utilities.
    /// </summary>
    public class Math
    {
        /// <summary>
        /// Calculates the distance between two points in 2D space.
        /// </summary>
        /// <param name="point1">A point in 2D space.</param>
        /// <param name="point2">Another point in 2D space.</param>
        /// <returns>The distance between the two points in 2D space, rounded to the nearest whole number.</returns>
        public static double DistanceBetweenPoints(Point point1, Point point2)
        {
            int deltaX = point2.X - point1.X;
            int deltaY = point2.Y - point1.Y;

            // The sum is an int, so it overflows once the deltas reach about 46341.
            int distanceAsInteger = deltaX * deltaX + deltaY * deltaY;

            // Math.Round rounds halves to the nearest even number; for example, (0,0) to (3,4)
            // gives 5.
            return (int)System.Math.Round(System.Math.Sqrt(distanceAsInteger));
        }
    }
}
