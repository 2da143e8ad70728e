using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.MINO.Win
{
    /// <summary>
    /// Report manager for the Mino data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerWinMino : ReportManagerWin, IReportManagerWinMino
    {
        public ReportManagerWinMino() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerWinMino CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
