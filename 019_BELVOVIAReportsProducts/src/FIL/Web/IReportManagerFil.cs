using BELVOVIA.Reports.Web;

namespace BELVOVIA.Reports.Products.FIL.Web
{
    /// <summary>
    /// CreateReport returns the concrete web manager for this family, not the base IReportManager.
    /// </summary>
    public interface IReportManagerFil : IReportManager
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerFil CreateReport();
    }
}
