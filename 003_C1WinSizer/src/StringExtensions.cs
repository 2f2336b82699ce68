using System;

namespace C1.Win.Sizer
{
    /// <summary>
    /// string.Split(char, StringSplitOptions), which .NET Framework 4.8 lacks.
    /// </summary>
    internal static class StringExtensions
    {
        public static string[] Split(this string value, char separator, StringSplitOptions options)
        {
            return value.Split(new char[] { separator }, options);
        }
    }
}
