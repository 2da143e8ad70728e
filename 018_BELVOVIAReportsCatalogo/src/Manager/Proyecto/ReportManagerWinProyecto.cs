/*
 * A report manager subclass. Its Config override is empty, and its CreateReport hides the base
 * method, calls it, and then returns this instance typed as ReportManagerWinProyecto so calls can
 * chain.
 */
using BELVOVIA.Reports.Win;
using System.Drawing.Text;
using static System.Net.Mime.MediaTypeNames;

namespace BELVOVIA.Reports.Catalogo.Manager.Proyecto
{
    public class ReportManagerWinProyecto:ReportManagerWin,IReportManagerWinProyecto
    {
        public ReportManagerWinProyecto() { }
        public override void Config()
        {
            
        }

        public new ReportManagerWinProyecto CreateReport()
        {
            base.CreateReport();
            return this;
        }

    }
}
