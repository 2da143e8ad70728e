/*
 * A report manager subclass. Its Config override does nothing, and its CreateReport hides the base
 * method, runs it, and returns this instance typed as ReportManagerWinDif for chaining.
 */
using BELVOVIA.Reports.Win;
using System.Drawing.Text;
using static System.Net.Mime.MediaTypeNames;

namespace BELVOVIA.Reports.Catalogo.Manager.Dif
{
    public class ReportManagerWinDif:ReportManagerWin,IReportManagerWinDif
    {
        public ReportManagerWinDif() { }
        public override void Config()
        {
            
        }

        public new ReportManagerWinDif CreateReport()
        {
            base.CreateReport();
            return this;
        }

    }
}
