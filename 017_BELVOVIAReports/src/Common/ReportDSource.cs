/*
 * Pairs an object sequence with a data set name behind IReportDSource. Both properties are plain
 * read-write fields with no checks, so null values pass straight through.
 */
using System;
using System.Collections.Generic;

namespace BELVOVIA.Reports.Common
{
    public class ReportDSource : IReportDSource
    {
        protected IEnumerable<object> _dataSource;
        protected String _dataSetName;

        public IEnumerable<object> DataSource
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
