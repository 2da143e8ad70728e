using BELVOVIA.Reports.Web;

namespace BELVOVIA.Reports.Products.MINO.Web
{
    /// <summary>
    /// Web report manager for the Mino data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerMino : ReportManager, IReportManagerMino
    {
        public ReportManagerMino() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerMino CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
