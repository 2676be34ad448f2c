/*
 * Checks the casing and cleaning helpers of String and the two comparers in Sorters, including
 * null input and the resulting sort order.
 */
using System.Collections.Generic;
using Xunit;

namespace VellaZa.Suite.Core.Tests
{
    public class StringTests
    {
        [Fact]
        public void CasingCountsLettersOnlyAndNullGivesNull()
        {
            // Only letters flip the case: a B c - D e F, with the dash and space skipped.
            Assert.Equal("aBc-D eF", String.AlternateCase("abc-d ef"));
            Assert.Equal("  Hello world", String.CapitaliseInitial("  hello world"));
            Assert.Equal("Hello  World\tAgain", String.CapitaliseWords("hello  world\tagain", null));
            // Given separators replace white space, so the space no longer starts a word and "c"
            // stays lower case.
            Assert.Equal("A-B c", String.CapitaliseWords("a-b c", new[] { '-' }));
            Assert.Null(String.AlternateCase(null));
            Assert.Null(String.CapitaliseInitial(null));
            Assert.Null(String.CapitaliseWords(null, null));
            Assert.Null(String.RandomCase(null));
        }

        [Fact]
        public void RemoveNonNumericsKeepsTheDigitsInOrder()
        {
            Assert.Equal("0102", String.RemoveNonNumerics("a0-1x0 2."));
            Assert.Equal("", String.RemoveNonNumerics("none"));
            Assert.Null(String.RemoveNonNumerics(null));
        }

        [Fact]
        public void NaturalSortComparesRunsOfDigitsByValue()
        {
            var lines = new List<string> { "file10", "file2", "file1", "file02b", "file", "a" };
            lines.Sort(new Sorters.NaturalSort());

            // "file2" and "file02b" tie on the value 2, then the extra "b" puts "file02b" after;
            // "file" is a prefix of "file1", so it comes first.
            Assert.Equal(new[] { "a", "file", "file1", "file2", "file02b", "file10" }, lines);
        }

        [Fact]
        public void SortDecendingReversesTheDefaultOrder()
        {
            var lines = new List<string> { "b", "c", "a" };
            lines.Sort(new Sorters.String.SortDecending());

            Assert.Equal(new[] { "c", "b", "a" }, lines);
        }
    }
}
