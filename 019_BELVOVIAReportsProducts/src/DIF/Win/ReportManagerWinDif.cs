using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.DIF.Win
{
    /// <summary>
    /// Report manager for the Dif data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerWinDif : ReportManagerWin, IReportManagerWinDif
    {
        public ReportManagerWinDif() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerWinDif CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
