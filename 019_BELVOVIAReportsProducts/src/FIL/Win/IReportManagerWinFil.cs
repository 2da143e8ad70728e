using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.FIL.Win
{
    /// <summary>
    /// This is the desktop counterpart of IReportManagerFil, and the two should be kept in step.
    /// </summary>
    public interface IReportManagerWinFil : IReportManagerWin
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerWinFil CreateReport();
    }
}
