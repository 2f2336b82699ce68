// Stands in for the component vendor's licensing registration, which the components call when they
// are created. It only registers: no key is asked or checked, so these calls do nothing.
using System;

namespace C1.Util.Licensing
{
    internal static class ProviderInfo
    {
        public static void b(Type type, object instance)
        {
        }

        public static void ShowAboutBox(object instance)
        {
        }
    }
}
