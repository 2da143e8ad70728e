/*
 * Builds an RDLC report with the WebForms LocalReport and renders it to PDF bytes. A subclass or
 * the extension methods fill the protected fields: report source, data, parameters and the
 * external-image flag. CreateReport then makes a fresh LocalReport, loads the definition, attaches
 * data and parameters, and renders. GetPDF and PDFAsByte return the bytes from the last render,
 * and ViewFileWithSystemDefaultApplication writes them to a temp file and opens it, outside a web
 * host only. The registry helpers read the current user's browser and PDF viewer settings, and the
 * remaining methods turn images into byte arrays.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Resources;
using System.Web;
using System.Diagnostics;
using Microsoft.Reporting.WebForms;
using BELVOVIA.Reports.Exceptions;
using BELVOVIA.Reports.Common;
using BELVOVIA.Reports.Helper;

namespace BELVOVIA.Reports.Web
{
    using System;
    using System.Diagnostics;
    using System.Drawing;
    using System.Drawing.Imaging;
    using System.Resources;
    using System.Web;
    using Microsoft.Win32;

    /// <summary>
    /// 
    /// </summary>
    public abstract class ReportManager : IReportManager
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
        protected bool _enableExternalImages;

        /// <summary>
        /// Empty by default, so CreateReport skips SetParameters unless parameters were supplied.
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
        public bool EnableExternalImages { get => _enableExternalImages; set => _enableExternalImages = value; }

        /// <inheritdoc/>
        public ReportParameter[] ReportParameters { get => _reportParameters; set => _reportParameters = value; }

        /// <summary>
        /// Initializes a new instance of the <see cref="ReportManager" /> class.
        /// </summary>
        public ReportManager()
        {
        }

        /// <inheritdoc/>
        public void SetDataSource<T>(List<T> DataSoruce)
        {
            // Copies the items into a new List<object>, so later edits to the caller's list are
            // not seen; a null list throws ArgumentNullException.
            _reportDataSource = DataSoruce.Cast<object>().ToList();
        }

        /// <inheritdoc/>
        public List<T> GetDataSource<T>()
        {
            // Each element is cast to T while the list is built, so a stored item of another type
            // throws InvalidCastException here.
            return _reportDataSource.Cast<T>().ToList();
        }

        /// <inheritdoc/>
        public string DataReportResul()
        {
            // Always returns an empty string.
            return "";
        }

        /// <inheritdoc/>
        public byte[] GetPDF()
        {
            // Null until CreateReport has rendered or PDFAsByte has been assigned.
            return _PDFAsByte;
        }

        /// <inheritdoc/>
        public ReportManager CreateReport()
        {
            try
            {
                Warning[] warnings;
                string[] streamIds;
                string mimeType = string.Empty;
                string encoding = string.Empty;
                string extension = string.Empty;

                // A new LocalReport is made on every call, so data sources from an earlier call do
                // not carry over, and the LocalReport property is replaced.
                _localReport = new LocalReport();
                try
                {
                    //BY RESOURCE ON ASSEMBLY ---------------
                    if (!string.IsNullOrEmpty(_reportAsResource))
                    {
                        _localReport.ReportEmbeddedResource = this._reportAsResource;
                    }

                    // When a resource name and an assembly pair are both set, both are applied, in
                    // this order.
                    if (!string.IsNullOrEmpty(_reportAssembly) && !string.IsNullOrEmpty(_reportAssemblyResource))
                    {
                        // Assembly.Load takes a full display name, like the values in
                        // ReportManagerOptions.Assmebly; GetManifestResourceStream gives null if
                        // the resource name is not in that assembly.
                        var stream = Assembly.Load(_reportAssembly).GetManifestResourceStream(_reportAssemblyResource);
                        _localReport.LoadReportDefinition(stream);
                    }

                    //---------------------------------------
                }
                catch (Exception ex)
                {
                    // Any failure while loading the definition surfaces as a ReportsException,
                    // with the original as the inner exception.
                    throw new ReportsException("embedded resource not found in assembly", ex);
                }

                // This check runs only when no ReportDSource list is given; then both a data set
                // name and a non-empty item list are required.
                if (_reportDataSources.Count.Equals(0))
                {
                    if (string.IsNullOrEmpty(this._reportDataSetName) || this._reportDataSource.Count.Equals(0))
                    {
                        throw new ReportsException("data origins do not exist or incomplete ");
                    }
                }

                //DATASOURCE
                if (_reportDataSources.Count > 0)
                {
                    // The ReportDSource list takes precedence: when it has entries, the single
                    // name/list pair is ignored.
                    _reportDataSources.ForEach(source =>
                    {
                        _localReport.DataSources.Add(
                        new ReportDataSource(source.DataSetName, source.DataSource));
                    });
                }
                else
                {
                    // Falls back to one data source built from ReportDataSetName and the items
                    // stored by SetDataSource.
                    _localReport.DataSources.Add(
                    new ReportDataSource(_reportDataSetName, _reportDataSource));
                }

                _localReport.EnableExternalImages = this._enableExternalImages;

                if (_reportParameters.Count() > 0)
                {
                    _localReport.SetParameters(_reportParameters);
                }

                // Renders as PDF with no device info. Mime type, encoding, extension, stream ids
                // and warnings are discarded, and only the bytes are kept for GetPDF.
                _PDFAsByte = _localReport.Render("PDF", null, out mimeType, out encoding, out extension, out streamIds, out warnings);

                // Returns the same instance, so GetPDF can follow in one chain.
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
        public void ViewFileWithSystemDefaultApplication()
        {
            // AppDomainAppId is null outside an ASP.NET host, so the file is written and opened
            // only in desktop or console processes.
            if (HttpRuntime.AppDomainAppId == null)
            {
                try
                {
                    byte[] reportAsByte = this._PDFAsByte;

                    // Writes under a "Belvovia" folder in the temp path, creating that folder if
                    // it does not exist yet; nothing here deletes the file afterwards.
                    var tmpFile = Path.GetTempPath() + "Belvovia/" + Guid.NewGuid().ToString("N") + ".pdf";
                    Directory.CreateDirectory(Path.GetDirectoryName(tmpFile));
                    File.WriteAllBytes(tmpFile, reportAsByte);

                    // Hands a file URL to the browser chosen by GetDefaultBrowser, rather than to
                    // the system PDF handler.
                    Process.Start(GetDefaultBrowser(), "file://" + tmpFile);
                }
                catch (Exception e)
                {
                    throw e;
                }
            }
            else
            {
                throw new ReportsException("Error: this funtion cant be invoked on web environtments");
            }
        }

        private void pdfProcess_Exited(object sender, EventArgs e, string fileName)
        {
            try
            {
                // Deletes fileName through FileHelper, trying up to four times with 500 ms pauses;
                // the last failure is rethrown.
                FileHelper fileHelper = new FileHelper(4, 500);
                fileHelper.FileName = fileName;
                fileHelper.Delete();
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private bool OpenSystemDefaultPDFViewer()
        {
            // Starts as true. It becomes false only when an Acrobat Reader Privileged key is found
            // and its bProtectedMode value is not "0".
            bool isPdfViewerProtectedMode = true;

            //Verificar si la extensión pdf corresponde a Adobe 
            RegistryKey pdfAdobeKey = Registry.ClassesRoot.OpenSubKey(@"MIME\Database\Content Type\application/pdf");
            if (pdfAdobeKey != null)
            {
                var CLSID = pdfAdobeKey.GetValue("CLSID");
                // The Acrobat keys are read only when the pdf content type's CLSID equals this
                // fixed value.
                if (CLSID != null && CLSID.ToString().Equals("{CA8A9780-280D-11CF-A24D-444553540000}"))
                {
                    // Tries the DC, 11.0 and 10.0 keys in that order and uses the first one that
                    // exists; the keys are opened writable.
                    RegistryKey AcrobatKey = Registry.CurrentUser.OpenSubKey($@"Software\Adobe\Acrobat Reader\DC\Privileged", true);
                    if (AcrobatKey == null)
                    {
                        AcrobatKey = Registry.CurrentUser.OpenSubKey($@"Software\Adobe\Acrobat Reader\11.0\Privileged", true);
                        if (AcrobatKey == null)
                        {
                            AcrobatKey = Registry.CurrentUser.OpenSubKey($@"Software\Adobe\Acrobat Reader\10.0\Privileged", true);
                        }
                    }

                    if (AcrobatKey != null)
                    {
                        isPdfViewerProtectedMode = AcrobatKey.GetValue("bProtectedMode").ToString().Equals("0") ? true : false;
                    }
                }
            }

            return isPdfViewerProtectedMode;
        }

        /// <summary>
        /// 
        /// </summary>
        /// <returns></returns>
        public string GetDefaultBrowser()
        {
            string browserLocation = "iexplore.exe"; // otherwise default to Internet Explorer
            // Reads the Progid of the user's http handler; a missing key or value keeps the
            // default.
            using (RegistryKey userChoiceKey = Registry.CurrentUser.OpenSubKey(@"Software\Microsoft\Windows\Shell\Associations\UrlAssociations\http\UserChoice"))
            {
                if (userChoiceKey != null)
                {
                    object progIdValue = userChoiceKey.GetValue("Progid");
                    if (progIdValue != null)
                    {
                        // Case-insensitive substring match with Chrome tested first; any other
                        // Progid keeps the default.
                        if (progIdValue.ToString().ToLower().Contains("chrome"))
                        {
                            browserLocation = "chrome.exe";
                        }
                        else if (progIdValue.ToString().ToLower().Contains("firefox"))
                        {
                            browserLocation = "firefox.exe";
                        }
                    }
                }
            }
            return browserLocation;
        }

        /// <inheritdoc/>
        public byte[] GetImageFromResource(System.Reflection.Assembly assembly, string resourceName, string item)
        {
            // Loads item from the resource set named resourceName in assembly. If the item is
            // missing or is not an Image, img is null and the Save below throws.
            Image img = new ResourceManager(resourceName, assembly).GetObject(item) as Image;

            using (MemoryStream ms = new MemoryStream())
            {
                // Saves in the image's own RawFormat, unlike the two methods below, which force a
                // format.
                img.Save(ms, img.RawFormat);
                return ms.ToArray();
            }
        }

        /// <inheritdoc/>
        public byte[] ConvertImageFromBitmap(System.Drawing.Bitmap image)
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
