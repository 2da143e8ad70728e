using BELVOVIA.Reports.Web;

namespace BELVOVIA.Reports.Products.DIF.Web
{
    /// <summary>
    /// CreateReport returns the concrete web manager for this family, not the base IReportManager.
    /// </summary>
    public interface IReportManagerDif : IReportManager
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerDif CreateReport();
    }
}
