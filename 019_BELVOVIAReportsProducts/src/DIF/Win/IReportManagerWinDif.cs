using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.DIF.Win
{
    /// <summary>
    /// This is the desktop counterpart of IReportManagerDif, and the two should be kept in step.
    /// </summary>
    public interface IReportManagerWinDif : IReportManagerWin
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerWinDif CreateReport();
    }
}
