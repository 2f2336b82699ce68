// Stand-in for DormetoLicenseWP, the client of the maker's licence server. No licence server
// is reachable here, so this stand-in always refuses: no key, date or setting activates it, it
// grants no trial days and returns no expiration date.
namespace DormetoLicenseWP
{
    public class Class_WPActivation
    {
        public string version { get; set; } = "";
        public int KeyRegSoft_DTR { get; set; }
        public string keysoft { get; set; } = "";

        // Filled by an activation, which never happens.
        public string Email => "";

        // Trial days left: none is granted.
        public int CountDown => 0;

        // No activation, so no date; CDate of this text fails.
        public string ExpirationDateReturnedActivation => "";

        // The product, language and server address would be used to ask the server, which
        // this stand-in never does.
        public void Init(int productId, string language, string urlPath)
        {
        }

        // Reports the state of the user's licence: uScr 0 means no valid licence; flg120 and
        // flgSaveUSR (grace period, user data to save) stay off.
        public void CheckUpdateUserCor(string user, ref short uScr, ref bool flg120, ref bool flgSaveUSR)
        {
            uScr = 0;
            flg120 = false;
            flgSaveUSR = false;
        }
    }
}
