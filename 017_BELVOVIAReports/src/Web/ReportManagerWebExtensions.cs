/*
 * Gives IReportManager and IReportManagerWin a fluent setup API, and holds the WinForms
 * counterpart of the web report builder. Each With method stores one setting and returns the same
 * builder, so calls chain before CreateReport reads the stored values. ReportManagerWin mirrors
 * ReportManager but adds DataTable-based sources. It also works on a LocalReport supplied from
 * outside instead of creating one, and stops after configuring it without rendering.
 * ConvertToBase64String turns byte arrays such as the PDF into text.
 */
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using Microsoft.Reporting.WebForms;
using BELVOVIA.Reports.Common;

namespace BELVOVIA.Reports.Web
{
    /// <summary>
    ///
    /// </summary>
    public static class ReportManagerExtensions
    {
        /// <summary>
        ///
        /// </summary>
        /// <param name="builder"></param>
        /// <param name="report"></param>
        /// <returns></returns>
        public static IReportManager WithReportAsEmbeddedResource(
            this IReportManager builder, string report)
        {
            // Stores the embedded report name; CreateReport assigns it to ReportEmbeddedResource.
            builder.ReportAsResource = report;
            return builder;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="builder"></param>
        /// <param name="assembly"></param>
        /// <param name="assemblyResource"></param>
        /// <returns></returns>
        public static IReportManager WithReportAsAssemblyEmbeddedResource(
            this IReportManager builder, string assembly, string assemblyResource)
        {
            // Both values are needed: CreateReport loads from the assembly only when the assembly
            // name and the resource name are both non-empty.
            builder.ReportAssembly = assembly;
            builder.ReportAssemblyResource = assemblyResource;
            return builder;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="builder"></param>
        /// <param name="reportDataSetName"></param>
        /// <returns></returns>
        public static IReportManager WithReportDataSetName(
            this IReportManager builder, string reportDataSetName)
        {
            // Used only when no ReportDSource list is set, paired with the items from
            // WithReportDataSource.
            builder.ReportDataSetName = reportDataSetName;
            return builder;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="builder"></param>
        /// <param name="dataSource"></param>
        /// <returns></returns>
        public static IReportManager WithReportDataSource<T>(
           this IReportManager builder, List<T> dataSource)
        {
            // SetDataSource copies the items as objects, so changes to dataSource after this call
            // are not seen.
            builder.SetDataSource(dataSource);
            return builder;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="builder"></param>
        /// <param name="reportParameters"></param>
        /// <returns></returns>
        public static IReportManager WithReportParameters(
            this IReportManager builder, Dictionary<string, string> reportParameters)
        {
            // Each dictionary entry becomes a single-valued ReportParameter named by its key; for
            // example, {"Title": "A"} gives one parameter Title = A.
            List<ReportParameter> parameters = new List<ReportParameter>();

            // A null dictionary throws NullReferenceException here.
            foreach (var item in reportParameters)
            {
                parameters.Add(new ReportParameter(item.Key, item.Value));
            }

            // Replaces any earlier parameters instead of adding to them; an empty dictionary
            // yields an empty array, and CreateReport then sets none.
            builder.ReportParameters = parameters.ToArray();

            return builder;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="builder"></param>
        /// <returns></returns>
        public static IReportManager WithEnableExternalImages(
            this IReportManager builder)
        {
            // Only turns the flag on; nothing here turns it off again.
            builder.EnableExternalImages = true;

            return builder;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="builder"></param>
        /// <param name="sources"></param>
        /// <returns></returns>
        public static IReportManager WithReportDataSources(
            this IReportManager builder, List<ReportDSource> sources)
        {
            // Keeps the caller's list itself, so items added before CreateReport are included; a
            // non-empty list overrides the name/list pair.
            builder.ReportDataSources = sources;
            return builder;
        }

        /// <summary>
        /// 
        /// </summary>
        /// <param name="item"></param>
        /// <returns></returns>
        public static string ConvertToBase64String(this byte[] item)
        {
            // Standard Base64, where every 3 bytes become 4 characters, so 6 bytes give 8; a null
            // array throws ArgumentNullException.
            return System.Convert.ToBase64String(item);
        }
    }
}
namespace BELVOVIA.Reports.Win
{
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Drawing.Imaging;
    using System.IO;
    using System.Linq;
    using Microsoft.Reporting.WinForms;
#pragma warning disable IDE0065 // Directivas using
    using BELVOVIA.Reports.Common;
#pragma warning restore IDE0065 // Directivas using
    using BELVOVIA.Reports.Exceptions;
    using BELVOVIA.Reports.Helper;

    /// <summary>
    /// 
    /// </summary>
    public static class ReportManagerWinExtensions
    {
        /// <summary>
        ///
        /// </summary>
        /// <param name="builder"></param>
        /// <param name="report"></param>
        /// <returns></returns>
        public static IReportManagerWin WithReportAsEmbeddedResource(
            this IReportManagerWin builder, string report)
        {
            // ReportManagerWin.CreateReport sets this on the supplied LocalReport's
            // ReportEmbeddedResource.
            builder.ReportAsResource = report;
            return builder;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="builder"></param>
        /// <param name="assembly"></param>
        /// <param name="assemblyResource"></param>
        /// <returns></returns>
        public static IReportManagerWin WithReportAsAssemblyEmbeddedResource(
            this IReportManagerWin builder, string assembly, string assemblyResource)
        {
            // Applied by CreateReport only when both names are non-empty.
            builder.ReportAssembly = assembly;
            builder.ReportAssemblyResource = assemblyResource;
            return builder;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="builder"></param>
        /// <param name="reportDataSetName"></param>
        /// <returns></returns>
        public static IReportManagerWin WithReportDataSetName(
            this IReportManagerWin builder, string reportDataSetName)
        {
            // Used only when both source lists are empty.
            builder.ReportDataSetName = reportDataSetName;
            return builder;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="builder"></param>
        /// <param name="dataSource"></param>
        /// <returns></returns>
        public static IReportManagerWin WithReportDataSource<T>(
           this IReportManagerWin builder, List<T> dataSource)
        {
            // Copied as objects by SetDataSource, so later changes to dataSource are not seen.
            builder.SetDataSource(dataSource);
            return builder;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="builder"></param>
        /// <param name="reportParameters"></param>
        /// <returns></returns>
        public static IReportManagerWin WithReportParameters(
            this IReportManagerWin builder, Dictionary<string, string> reportParameters)
        {
            // Builds one single-valued parameter per entry and replaces any earlier array.
            List<ReportParameter> parameters = new List<ReportParameter>();

            foreach (var item in reportParameters)
            {
                parameters.Add(new ReportParameter(item.Key, item.Value));
            }

            builder.ReportParameters = parameters.ToArray();

            return builder;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="builder"></param>
        /// <returns></returns>
        public static IReportManagerWin WithEnableExternalImages(
            this IReportManagerWin builder)
        {
            // Only sets the flag to true.
            builder.EnableExternalImages = true;

            return builder;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="builder"></param>
        /// <param name="sources"></param>
        /// <returns></returns>
        public static IReportManagerWin WithReportDataSources(
            this IReportManagerWin builder, List<ReportDSource> sources)
        {
            // ReportDSource entries are checked first in CreateReport; when present, the DataTable
            // sources and the name/list pair are not used.
            builder.ReportDataSources = sources;
            return builder;
        }

        /// <summary>
        ///
        /// </summary>
        /// <param name="builder"></param>
        /// <param name="sources"></param>
        /// <returns></returns>
        public static IReportManagerWin WithReportDataSources(
            this IReportManagerWin builder, List<ReportDataTableSource> sources)
        {
            // The element type of the argument picks this overload; these sources are used only
            // when the ReportDSource list is empty.
            builder.ReportDataTableSources = sources;
            return builder;
        }
    }

    /// <summary>
    /// 
    /// </summary>
    public abstract class ReportManagerWin : IReportManagerWin
    {
        /// <summary>
        /// 
        /// </summary>
        protected LocalReport _localReport;

        /// <summary>
        /// 
        /// </summary>
        protected byte[] _PDFAsByte;

        /// <summary>
        /// 
        /// </summary>
        protected string _reportAsResource = string.Empty;

        /// <summary>
        /// 
        /// </summary>
        protected string _reportAssembly = string.Empty;

        /// <summary>
        /// 
        /// </summary>
        protected string _reportAssemblyResource = string.Empty;

        /// <summary>
        /// 
        /// </summary>
        protected string _reportDataSetName = string.Empty;

        /// <summary>
        /// 
        /// </summary>
        protected List<object> _reportDataSource = new List<object>();

        /// <summary>
        /// 
        /// </summary>
        protected List<ReportDSource> _reportDataSources = new List<ReportDSource>();

        /// <summary>
        /// 
        /// </summary>
        protected List<ReportDataTableSource> _reportDataTableSources = new List<ReportDataTableSource>();

        /// <summary>
        /// 
        /// </summary>
        protected bool _enableExternalImages;

        /// <summary>
        /// 
        /// </summary>
        protected ReportParameter[] _reportParameters = new ReportParameter[0];

        /// <summary>
        /// 
        /// </summary>
        public abstract void Config();

        /// <inheritdoc/>
        public LocalReport LocalReport { get => _localReport; set => _localReport = value; }

        /// <inheritdoc/>
        public byte[] PDFAsByte { get => _PDFAsByte; set => _PDFAsByte = value; }

        /// <inheritdoc/>
        public string ReportAsResource { get => _reportAsResource; set => _reportAsResource = value; }

        /// <inheritdoc/>
        public string ReportAssembly { get => _reportAssembly; set => _reportAssembly = value; }

        /// <inheritdoc/>
        public string ReportAssemblyResource { get => _reportAssemblyResource; set => _reportAssemblyResource = value; }

        /// <inheritdoc/>
        public string ReportDataSetName { get => _reportDataSetName; set => _reportDataSetName = value; }

        /// <inheritdoc/>
        public List<object> ReportDataSource { get => _reportDataSource; set => _reportDataSource = value; }

        /// <inheritdoc/>
        public List<ReportDSource> ReportDataSources { get => _reportDataSources; set => _reportDataSources = value; }

        /// <inheritdoc/>
        public List<ReportDataTableSource> ReportDataTableSources { get => _reportDataTableSources; set => _reportDataTableSources = value; }

        /// <inheritdoc/>
        public bool EnableExternalImages { get => _enableExternalImages; set => _enableExternalImages = value; }

        /// <inheritdoc/>
        public ReportParameter[] ReportParameters { get => _reportParameters; set => _reportParameters = value; }

        /// <summary>
        /// Initializes a new instance of the <see cref="ReportManagerWin" /> class.
        /// </summary>
        public ReportManagerWin()
        {
        }

        /// <inheritdoc/>
        public void SetDataSource<T>(List<T> DataSoruce)
        {
            // Copies the items into a new List<object>; a null list throws ArgumentNullException.
            _reportDataSource = DataSoruce.Cast<object>().ToList();
        }

        /// <inheritdoc/>
        public List<T> GetDataSource<T>()
        {
            // Throws InvalidCastException if any stored item is not a T.
            return _reportDataSource.Cast<T>().ToList();
        }

        /// <inheritdoc/>
        public string DataReportResul()
        {
            // Always an empty string.
            return "";
        }

        /// <inheritdoc/>
        public byte[] GetPDF()
        {
            // CreateReport in this class never renders, so this returns only what was assigned
            // through PDFAsByte.
            return _PDFAsByte;
        }

        /// <inheritdoc/>
        public ReportManagerWin CreateReport()
        {
            // _localReport must already be assigned, for example through the LocalReport property;
            // this method neither creates it nor renders it.
            try
            {
                try
                {
                    //BY RESOURCE ON ASSEMBLY ---------------

                    if (!string.IsNullOrEmpty(_reportAsResource))
                    {
                        // If _localReport is null, this dereference fails inside the try and is
                        // reported as the ReportsException below.
                        _localReport.ReportEmbeddedResource = this._reportAsResource;
                    }

                    if (!string.IsNullOrEmpty(_reportAssembly) && !string.IsNullOrEmpty(_reportAssemblyResource))
                    {
                        // Assembly.Load needs a full display name, and a missing resource name
                        // yields a null stream.
                        var stream = System.Reflection.Assembly.Load(_reportAssembly).GetManifestResourceStream(_reportAssemblyResource);
                        _localReport.LoadReportDefinition(stream);
                    }

                    //---------------------------------------
                }
                catch (Exception ex)
                {
                    // Wraps any load failure, keeping the original as the inner exception.
                    throw new ReportsException("embedded resource not found in assembly", ex);
                }

                // Throws only when both source lists are empty and either the data set name or the
                // item list is empty.
                if (_reportDataSources.Count.Equals(0))
                {
                    if (_reportDataTableSources.Count.Equals(0))
                    {
                        if (string.IsNullOrEmpty(this._reportDataSetName) || this._reportDataSource.Count.Equals(0))
                        {
                            throw new ReportsException("data origins do not exist or incomplete ");
                        }
                    }
                }

                //DATASOURCE
                if (_reportDataSources.Count > 0)
                {
                    // Precedence is the ReportDSource list, then the DataTable sources, then the
                    // single name/list pair; only one branch runs.
                    _reportDataSources.ForEach(source =>
                    {
                        // Adds to the supplied report's existing DataSources, so sources from an
                        // earlier call on the same LocalReport stay in place.
                        _localReport.DataSources.Add(
                        new ReportDataSource(source.DataSetName, source.DataSource));
                    });
                }
                else if (_reportDataTableSources.Count > 0)
                {
                    _reportDataTableSources.ForEach(source =>
                    {
                        // Each DataTable entry adds one data source under its own DataSetName.
                        _localReport.DataSources.Add(
                        new ReportDataSource(source.DataSetName, source.DataSource));
                    });
                }
                else
                {
                    // Falls back to ReportDataSetName with the items stored by SetDataSource.
                    _localReport.DataSources.Add(
                    new ReportDataSource(_reportDataSetName, _reportDataSource));
                }

                _localReport.EnableExternalImages = this._enableExternalImages;

                // Skipped when the parameter array is empty.
                if (_reportParameters.Count() > 0)
                {
                    _localReport.SetParameters(_reportParameters);
                }

                // Returns the configured instance; no PDF is produced here.
                return this;
            }
            catch (ReportsException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <inheritdoc/>
        public byte[] GetImageFromResource(System.Reflection.Assembly assembly, string resourceName, string item)
        {
            // The as-cast gives null when item is missing or is not an Image, and the Save below
            // then throws.
            Image img = new System.Resources.ResourceManager(resourceName, assembly).GetObject(item) as Image;

            using (MemoryStream ms = new MemoryStream())
            {
                // Keeps the image's RawFormat instead of forcing a format.
                img.Save(ms, img.RawFormat);
                return ms.ToArray();
            }
        }

        /// <inheritdoc/>
        public byte[] BitmapToByteArray(System.Drawing.Bitmap image)
        {
            using (var stream = new MemoryStream())
            {
                // Always BMP, whatever the source format.
                image.Save(stream, ImageFormat.Bmp);
                return stream.ToArray();
            }
        }

        /// <inheritdoc/>
        public byte[] ImagePngToByteArray(System.Drawing.Image imageIn)
        {
            using (MemoryStream ms = new MemoryStream())
            {
                // Always PNG, whatever the input's original format.
                imageIn.Save(ms, System.Drawing.Imaging.ImageFormat.Png);
                return ms.ToArray();
            }
        }
    }
}
