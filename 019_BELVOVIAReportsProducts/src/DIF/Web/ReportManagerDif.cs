using BELVOVIA.Reports.Web;

namespace BELVOVIA.Reports.Products.DIF.Web
{
    /// <summary>
    /// Web report manager for the Dif data sheet; Config adds no setup of its own.
    /// </summary>
    public class ReportManagerDif : ReportManager, IReportManagerDif
    {
        public ReportManagerDif() { }

        public override void Config()
        {
        }

        /// <summary>
        /// Hides the base CreateReport to return this typed manager for chaining.
        /// </summary>
        public new ReportManagerDif CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }
}
