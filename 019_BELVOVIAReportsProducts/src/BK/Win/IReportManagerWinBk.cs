using BELVOVIA.Reports.Win;

namespace BELVOVIA.Reports.Products.BK.Win
{
    /// <summary>
    /// This is the desktop counterpart of IReportManagerBk. It builds on IReportManagerWin instead
    /// of IReportManager, so changes to the report contract must be made in both.
    /// </summary>
    public interface IReportManagerWinBk : IReportManagerWin
    {
        /// <summary>
        /// Create a report and return it
        /// </summary>
        /// <returns></returns>
        ReportManagerWinBk CreateReport();
    }
}
