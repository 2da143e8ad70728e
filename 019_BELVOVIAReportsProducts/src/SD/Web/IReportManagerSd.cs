using BELVOVIA.Reports.Web;

namespace BELVOVIA.Reports.Products.SD.Web
{
    /// <summary>
    /// CreateReport returns the concrete web manager for this family, not the base IReportManager.
    /// </summary>
    public interface IReportManagerSd : IReportManager
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerSd CreateReport();
    }
}
