// Stand-in for the TX Text Control library (namespace TXTextControl). Only the tab kinds that
// Dormeto.Report.ClassPrintReport.setTabs takes are here.
namespace TXTextControl
{
    public enum TabType
    {
        LeftTab,
        RightTab
    }
}
