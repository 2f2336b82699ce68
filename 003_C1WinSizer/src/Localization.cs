using System;
using System.ComponentModel;

namespace C1.Win.Sizer.Localization
{
    /// <summary>
    /// Property and event description shown by the designer. The key names the entry, the text is
    /// the description.
    /// </summary>
    [AttributeUsage(AttributeTargets.All)]
    public sealed class C1DescriptionAttribute : DescriptionAttribute
    {
        public C1DescriptionAttribute(string key, string text) : base(text)
        {
            Key = key;
        }

        public string Key { get; private set; }
    }

    /// <summary>
    /// Texts of the messages and names this library shows.
    /// </summary>
    internal static class Strings
    {
        public const string CannotInsertBand = "A band cannot be inserted at this index.";
        public const string CannotRemoveBand = "There is no band at this index to remove.";
        public const string Row = "Row";
        public const string Column = "Column";
    }
}
