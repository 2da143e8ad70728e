/*
 * Declares a report data source: a named object sequence.
 */
using System;
using System.Collections.Generic;

namespace BELVOVIA.Reports.Common
{
    public interface IReportDSource
    {
        IEnumerable<object> DataSource { get; set; }

        String DataSetName { get; set; }
    }
}
