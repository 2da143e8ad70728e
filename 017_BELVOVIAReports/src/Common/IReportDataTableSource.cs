/*
 * Declares a report data source: a named DataTable.
 */
using System;
using System.Data;

namespace BELVOVIA.Reports.Common
{
    public interface IReportDataTableSource
    {
        DataTable DataSource { get; set; }

        String DataSetName { get; set; }
    }
}
