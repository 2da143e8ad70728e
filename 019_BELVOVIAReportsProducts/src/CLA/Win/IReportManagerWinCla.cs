using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.CLA.Win
{
    /// <summary>
    /// This is the desktop counterpart of IReportManagerCla, and the two should be kept in step.
    /// </summary>
    public interface IReportManagerWinCla : IReportManagerWin
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerWinCla CreateReport();
    }
}
