/*
 * Pairs a DataTable with a data set name behind IReportDataTableSource. Both properties are plain
 * read-write fields with no checks, so nulls pass through.
 */
using System;
using System.Data;

namespace BELVOVIA.Reports.Common
{
    public class ReportDataTableSource : IReportDataTableSource
    {
        protected DataTable _dataSource;
        protected String _dataSetName;

        public DataTable DataSource
        {
            get { return _dataSource; }
            set { _dataSource = value; }
        }

        public string DataSetName
        {
            get { return _dataSetName; }
            set { _dataSetName = value; }
        }
    }
}
