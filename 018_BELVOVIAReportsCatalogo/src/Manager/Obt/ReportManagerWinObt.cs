/*
 * A report manager subclass. Its Config override does nothing, and its CreateReport hides the base
 * method, calls it, and returns this instance typed as ReportManagerWinObt for chaining.
 */
using BELVOVIA.Reports.Win;
using System.Drawing.Text;
using static System.Net.Mime.MediaTypeNames;

namespace BELVOVIA.Reports.Catalogo.Manager.Obt
{
    public class ReportManagerWinObt:ReportManagerWin,IReportManagerWinObt
    {
        public ReportManagerWinObt() { }
        public override void Config()
        {
            
        }

        public new ReportManagerWinObt CreateReport()
        {
            base.CreateReport();
            return this;
        }

    }
}
