// Stand-in for Microsoft.Reporting.WinForms.LocalReport, ReportDataSource, ReportParameter,
// Warning and LocalProcessingException (the report renderer is not served here).
// Render("PDF") writes a plain PDF that lists the report's parameters and the rows of each data
// source it was given; the definition must be loaded and be well-formed XML.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Xml.Linq;

namespace Microsoft.Reporting.WinForms
{
    public class ReportParameter
    {
        public ReportParameter() { Values = new List<string>(); }

        public ReportParameter(string name, string value) : this()
        {
            Name = name;
            Values.Add(value);
        }

        public string Name { get; set; }

        public List<string> Values { get; private set; }
    }

    public class ReportDataSource
    {
        public ReportDataSource() { }

        public ReportDataSource(string name, object dataSourceValue)
        {
            Name = name;
            Value = dataSourceValue;
        }

        public string Name { get; set; }

        /// <summary>An IEnumerable of row objects, a DataTable or a DataView.</summary>
        public object Value { get; set; }
    }

    public class ReportDataSourceCollection : Collection<ReportDataSource>
    {
    }

    /// <summary>
    /// This stub keeps only Message; the real Warning also carries Code, Severity, ObjectName and
    /// ObjectType.
    /// </summary>
    public sealed class Warning
    {
        internal Warning(string message) { Message = message; }

        public string Message { get; private set; }
    }

    public class LocalProcessingException : Exception
    {
        public LocalProcessingException(string message) : base(message) { }

        public LocalProcessingException(string message, Exception inner) : base(message, inner) { }
    }

    public class LocalReport
    {
        private XDocument _definition;
        private string _embeddedResource;
        private readonly List<ReportParameter> _parameters = new List<ReportParameter>();

        public LocalReport()
        {
            DataSources = new ReportDataSourceCollection();
        }

        public ReportDataSourceCollection DataSources { get; private set; }

        public bool EnableExternalImages { get; set; }

        public string DisplayName { get; set; }

        /// <summary>Manifest name of the definition; looked up in the loaded assemblies.</summary>
        public string ReportEmbeddedResource
        {
            get { return _embeddedResource; }
            set
            {
                _embeddedResource = value;
                _definition = null;
                if (string.IsNullOrEmpty(value)) return;
                foreach (var assembly in AppDomain.CurrentDomain.GetAssemblies())
                {
                    if (assembly.IsDynamic) continue;
                    using (var stream = assembly.GetManifestResourceStream(value))
                    {
                        if (stream != null)
                        {
                            LoadReportDefinition(stream);
                            return;
                        }
                    }
                }
            }
        }

        public void LoadReportDefinition(Stream report)
        {
            if (report == null) throw new ArgumentNullException(nameof(report));
            _definition = XDocument.Load(report);
        }

        public void LoadReportDefinition(TextReader report)
        {
            if (report == null) throw new ArgumentNullException(nameof(report));
            _definition = XDocument.Load(report);
        }

        /// <summary>
        /// Any name is accepted here, whereas the real LocalReport rejects a parameter that its
        /// report definition does not declare.
        /// </summary>
        public void SetParameters(IEnumerable<ReportParameter> parameters)
        {
            foreach (var parameter in parameters)
            {
                _parameters.RemoveAll(p => p.Name == parameter.Name);
                _parameters.Add(parameter);
            }
        }

        public void SetParameters(ReportParameter parameter)
        {
            SetParameters(new[] { parameter });
        }

        /// <summary>
        /// Does nothing in this stub; the real Refresh reprocesses the report with its current
        /// data.
        /// </summary>
        public void Refresh() { }

        public byte[] Render(string format)
        {
            string mimeType, encoding, extension;
            string[] streams;
            Warning[] warnings;
            return Render(format, null, out mimeType, out encoding, out extension, out streams, out warnings);
        }

        /// <summary>
        /// deviceInfo is ignored here and no warnings or streams are ever returned, whereas the
        /// real renderer reads settings such as page size from deviceInfo.
        /// </summary>
        public byte[] Render(string format, string deviceInfo, out string mimeType, out string encoding,
            out string fileNameExtension, out string[] streams, out Warning[] warnings)
        {
            // Only PDF is rendered in this stub; the real LocalReport also renders formats such as
            // Excel, Word and Image.
            if (!string.Equals(format, "PDF", StringComparison.OrdinalIgnoreCase))
                throw new LocalProcessingException("Rendering format not supported: " + format);
            mimeType = "application/pdf";
            encoding = null;
            fileNameExtension = "pdf";
            streams = new string[0];
            warnings = new Warning[0];
            return PdfWriter.Write(GetLines());
        }

        /// <summary>The report's content as text lines: name, parameters, then each data source's rows.</summary>
        public IList<string> GetLines()
        {
            if (_definition == null)
                throw new LocalProcessingException("The report definition for report '" + (_embeddedResource ?? "") + "' has not been specified");

            var lines = new List<string>();
            lines.Add(string.IsNullOrEmpty(_embeddedResource) ? (DisplayName ?? "Report") : _embeddedResource);
            lines.Add("");
            foreach (var parameter in _parameters)
            {
                lines.Add(parameter.Name + ": " + string.Join(", ", parameter.Values.Select(Shown)));
            }
            foreach (var source in DataSources)
            {
                lines.Add("");
                lines.Add("[" + source.Name + "]");
                foreach (var row in Rows(source.Value))
                {
                    lines.Add(string.Join("; ", row.Where(c => c.Value != null && c.Value.ToString() != "")
                                                   .Select(c => c.Key + "=" + Shown(c.Value))));
                }
            }
            return lines;
        }

        /// <summary>A value as the report text shows it; a long one (an encoded picture) only by its length.</summary>
        private static string Shown(object value)
        {
            string text = value == null ? "" : value.ToString();
            return text.Length > 200 ? "(" + text.Length + " characters)" : text;
        }

        private static IEnumerable<KeyValuePair<string, object>[]> Rows(object value)
        {
            if (value == null) yield break;
            if (value is DataTable table) value = table.DefaultView;
            if (value is DataView view)
            {
                foreach (DataRowView row in view)
                {
                    yield return view.Table.Columns.Cast<DataColumn>()
                        .Where(c => c.DataType != typeof(byte[]))
                        .Select(c => new KeyValuePair<string, object>(c.ColumnName, row[c.ColumnName] is DBNull ? null : row[c.ColumnName]))
                        .ToArray();
                }
                yield break;
            }
            foreach (var item in (IEnumerable)value)
            {
                yield return TypeDescriptor.GetProperties(item).Cast<PropertyDescriptor>()
                    .Where(p => p.PropertyType != typeof(byte[]))
                    .Select(p => new KeyValuePair<string, object>(p.Name, p.GetValue(item)))
                    .ToArray();
            }
        }
    }
}
