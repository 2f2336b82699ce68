/*
 * Property-grid converter for band sizes. It accepts text with a unit suffix and turns it into
 * whole pixels at 96 per inch, or into a percentage of the grid's usable length. Non-string
 * values, and strings where no unit gives a value, go to Int32Converter.
 */
using System.ComponentModel;
using System.Globalization;

namespace C1.Win.Sizer
{
    internal class SizeUnitConverter : Int32Converter
    {
        /// <summary>
        /// Checked in this order, and the first suffix found in the text is used. "pix" only strips
        /// the suffix, with no conversion.
        /// </summary>
        private static string[] _units = new string[] { "in", "\"", "pt", "pix", "cm", "mm", "%" };

        public SizeUnitConverter()
        {
        }

        public override object ConvertFrom(ITypeDescriptorContext ctx, CultureInfo ci, object obj)
        {
            if (!(obj is string))
            {
                return base.ConvertFrom(ctx, ci, obj);
            }

            // Lowercased and trimmed, so "2.5CM " matches "cm".
            string text = ((string)obj).ToLower(CultureInfo.CurrentCulture).Trim();
            double value = 0d;
            bool converted = false;

            foreach (string unit in _units)
            {
                int index = text.IndexOf(unit);
                if (index < 0)
                {
                    continue;
                }

                try
                {
                    text = text.Substring(0, index);
                    // The part before the suffix is parsed with the supplied culture; for example
                    // "2.5cm" gives 2.5 * 96 / 2.54 = 94.49, which becomes 94.
                    value = double.Parse(text, ci);
                    switch (unit)
                    {
                        case "in":
                        case "\"":
                            value *= 96d;
                            break;
                        case "pt":
                            value = value * 96d / 72d;
                            break;
                        case "cm":
                            value = value * 96d / 2.54;
                            break;
                        case "mm":
                            value = value * 96d / 25.4;
                            break;
                        case "%":
                        {
                            // When several bands are selected, the context instance is an array,
                            // and its first band is used.
                            IBand band = ctx.Instance is object[] ? ((object[])ctx.Instance)[0] as IBand : ctx.Instance as IBand;
                            ISizer sizer = band.Owner.Owner.SizerControl;
                            bool isColumn = band is Column;
                            // Usable length is the grid size on the band's axis minus the border
                            // on that axis and all splitters. For example width 500, border 2+2, 3
                            // columns with splitter 4 give 488, so 25% is 122.
                            int available = isColumn ? sizer.GridSize.Width : sizer.GridSize.Height;
                            available -= isColumn
                                ? sizer.Border.Thickness.Left + sizer.Border.Thickness.Right
                                : sizer.Border.Thickness.Top + sizer.Border.Thickness.Bottom;
                            int splitterCount = band.Owner.Count - 1;
                            available -= splitterCount * sizer.SplitterWidth;
                            value = value * available / 100d;
                            break;
                        }
                    }
                    converted = true;
                }
                catch
                {
                    // A failed parse moves on to the next unit.
                    continue;
                }
                break;
            }

            if (converted)
            {
                // Rounded half up to a whole pixel.
                return (int)(value + 0.5);
            }
            return base.ConvertFrom(ctx, ci, obj);
        }
    }
}
