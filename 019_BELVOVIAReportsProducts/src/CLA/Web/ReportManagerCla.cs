using BELVOVIA.Reports.Web;

namespace BELVOVIA.Reports.Products.CLA.Web
{
    /// <summary>
    /// Web report manager for the Cla data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerCla : ReportManager, IReportManagerCla
    {
        public ReportManagerCla() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerCla CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
