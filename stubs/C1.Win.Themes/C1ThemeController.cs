// Stand-in for ComponentOne's C1.Win.Themes library (C1.Win.Themes.dll): the theme controller
// that designer code tells which theme each control uses. It records the names and themes nothing.
using System.Collections.Generic;
using System.ComponentModel;

namespace C1.Win.Themes
{
    public class C1ThemeController : Component, ISupportInitialize
    {
        private readonly Dictionary<object, string> themes = new Dictionary<object, string>();

        public C1ThemeController() { }
        public C1ThemeController(IContainer container) { container?.Add(this); }

        /// <summary>Records the theme that <paramref name="target"/> uses.</summary>
        public void SetTheme(object target, string themeName) { themes[target] = themeName; }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
