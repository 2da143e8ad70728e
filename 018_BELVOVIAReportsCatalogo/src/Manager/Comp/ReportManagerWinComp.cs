/*
 * A report manager subclass. Its Config override does nothing, and its CreateReport hides the base
 * method, calls it, then returns this instance typed as ReportManagerWinComp so calls can be
 * chained.
 */
using BELVOVIA.Reports.Win;
using System.Drawing.Text;
using static System.Net.Mime.MediaTypeNames;

namespace BELVOVIA.Reports.Catalogo.Manager.Comp
{
    public class ReportManagerWinComp:ReportManagerWin,IReportManagerWinComp
    {
        public ReportManagerWinComp() { }
        public override void Config()
        {
            
        }

        public new ReportManagerWinComp CreateReport()
        {
            base.CreateReport();
            return this;
        }

    }
}
