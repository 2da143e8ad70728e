/*
 * Renders catalogue reports to PDF through the Windows report managers and reads back their text.
 * Each test sets LocalReport, chains the definition (an embedded resource of a named assembly),
 * its data sources and its parameters, and calls CreateReport before rendering. The diffuser list
 * first trims its table and builds its parameters from a column list. The failure cases check that
 * CreateReport rejects an unknown definition or absent data, and the last test checks that every
 * resource name in the option dictionaries exists in its assembly.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using BELVOVIA.Reports.Catalogo.Manager.Dif;
using BELVOVIA.Reports.Catalogo.Manager.Proyecto;
using BELVOVIA.Reports.Common;
using BELVOVIA.Reports.Enums;
using BELVOVIA.Reports.Exceptions;
using BELVOVIA.Reports.Options;
using BELVOVIA.Reports.Win;
using Microsoft.Reporting.WinForms;
using Xunit;

namespace BELVOVIA.Reports.Tests
{
    public class ReportTests
    {
        /// <summary>
        /// LocalReport.Render requires these out parameters; only the MIME type is used, to confirm
        /// a PDF came back before its text is extracted.
        /// </summary>
        private static string Render(ReportManagerWin manager)
        {
            string mime, encoding, extension;
            string[] streams;
            Warning[] warnings;
            var pdf = manager.LocalReport.Render("PDF", null, out mime, out encoding, out extension, out streams, out warnings);
            Assert.Equal("application/pdf", mime);
            return PdfText.Of(pdf);
        }

        [Fact]
        public void ProjectPrint_RendersHeaderAndLines()
        {
            // One header row and two line rows; each line's Articulo is asserted separately below.
            var header = new DataTable("tbl_Proyectos");
            header.Columns.Add("Id", typeof(int));
            header.Columns.Add("Proyecto", typeof(string));
            header.Columns.Add("Nombre", typeof(string));
            header.Rows.Add(7, "Oficinas Norte", "Acme Clima");
            var lines = new DataTable("tbl_Proyectos_Lineas");
            lines.Columns.Add("Articulo", typeof(string));
            lines.Columns.Add("Unidades", typeof(double));
            lines.Columns.Add("Precio", typeof(double));
            lines.Rows.Add("DQJ-SL 600", 12.0, 85.5);
            lines.Rows.Add("VRA 200", 3.0, 240.0);

            var manager = new ReportManagerWinProyecto { LocalReport = new LocalReport() };
            manager.WithReportAsAssemblyEmbeddedResource(
                    ReportManagerOptionsCatalogo.Assembly[eAssembly.ReportingCatalogoV001],
                    ReportManagerOptionsCatalogo.Resource[eResourceCatalogo.ProyectoA])
                .WithReportDataSources(new List<ReportDataTableSource>
                {
                    new ReportDataTableSource { DataSetName = "dsProyecto", DataSource = header },
                    new ReportDataTableSource { DataSetName = "dsLineas", DataSource = lines }
                })
                .WithReportParameters(new Dictionary<string, string> { { "Titulo", "Proyecto 7" } });
            // CreateReport runs after the whole chain; the unknown-definition test shows that a
            // bad definition fails here and not in the With call.
            manager.CreateReport();

            var text = Render(manager);
            Assert.Contains("Titulo: Proyecto 7", text);
            Assert.Contains("Proyecto=Oficinas Norte", text);
            Assert.Contains("Articulo=DQJ-SL 600", text);
            Assert.Contains("Articulo=VRA 200", text);
        }

        [Fact]
        public void DiffuserStoreList_RendersSelectedColumnsAndTitles()
        {
            var dt = new DataTable();
            dt.Columns.Add("TIPO", typeof(string));
            dt.Columns.Add("NW", typeof(int));
            dt.Columns.Add("VZU", typeof(int));
            dt.Columns.Add("PRECIO", typeof(double));
            dt.Rows.Add("4DE", 250, 380, 99.0);
            dt.Rows.Add("DQJ", 600, 720, 120.0);
            // Each entry holds six values. The second names the table column and the third is the
            // title printed for it, so TIPO becomes tField01 MOD and VZU becomes tField03 Vzu. The
            // texto111 entry names no column and shares its last value, 3, with the VZU entry; its
            // m³/h shows as mField03.
            var columns = new ArrayList
            {
                new object[] { "campo1", "TIPO", "MOD", 1000, 800, 1 },
                new object[] { "campo2", "NW", "NW", 400, 1800, 2 },
                new object[] { "texto111", "", "m³/h", 650, 6950, 3 },
                new object[] { "campo11", "VZU", "Vzu", 650, 6950, 3 },
                new object[] { "campo12", "LWA", "Lwa", 500, 7800, 3 }
            };
            var parameters = new Dictionary<string, string> { { "Titulo", "4DE" } };

            var manager = new ReportManagerWinDif { LocalReport = new LocalReport() };
            manager.WithReportAsAssemblyEmbeddedResource(
                    ReportManagerOptionsCatalogo.Assembly[eAssembly.ReportingCatalogoV001],
                    ReportManagerOptionsCatalogo.Resource[eResourceCatalogo.ListadoDif])
                .WithReportDataSources(new List<ReportDSource>
                {
                    new ReportDSource { DataSetName = "dsDifusor", DataSource = ReportManagerWindDifConfiguration.LimpiaTabla(dt, columns) }
                })
                .WithReportParameters(ReportManagerWindDifConfiguration.CreaParametros(dt, columns, parameters));
            manager.CreateReport();

            var text = Render(manager);
            // TIPO, NW and VZU are kept (LWA is not in the table, PRECIO not listed): 3 fields + 1.
            Assert.Contains("NumeroCampos: 4", text);
            Assert.Contains("tField01: MOD", text);
            Assert.Contains("tField03: Vzu", text);
            Assert.Contains("mField03: m³/h", text);
            // Each row prints its kept cells as Field01 to Field03 in column-list order; PRECIO is
            // dropped, so its 99 appears nowhere in the text.
            Assert.Contains("Field01=4DE; Field02=250; Field03=380", text);
            Assert.Contains("Field01=DQJ; Field02=600; Field03=720", text);
            Assert.DoesNotContain("99", text);
        }

        [Fact]
        public void CreateReport_FailsOnUnknownDefinitionOrMissingData()
        {
            var noDefinition = new ReportManagerWinDif { LocalReport = new LocalReport() };
            noDefinition.WithReportAsAssemblyEmbeddedResource(
                ReportManagerOptionsCatalogo.Assembly[eAssembly.ReportingCatalogoV001], "BELVOVIA.Reports.Catalogo.Report.None.rdlc");
            // The With call above does not throw for the unknown name; CreateReport does, with
            // this exact message.
            var ex = Assert.Throws<ReportsException>(() => noDefinition.CreateReport());
            Assert.Equal("embedded resource not found in assembly", ex.Message);

            // Only a data set name and no sources: CreateReport must fail with ReportsException,
            // and its message is not checked.
            var noData = new ReportManagerWinDif { LocalReport = new LocalReport() };
            noData.WithReportAsAssemblyEmbeddedResource(
                    ReportManagerOptionsCatalogo.Assembly[eAssembly.ReportingCatalogoV001],
                    ReportManagerOptionsCatalogo.Resource[eResourceCatalogo.ListadoDif])
                .WithReportDataSetName("dsDifusor");
            Assert.Throws<ReportsException>(() => noData.CreateReport());
        }

        [Fact]
        public void EveryNamedDefinition_IsEmbeddedInItsAssembly()
        {
            // Load the two report assemblies through the names the options give.
            GC.KeepAlive(typeof(ReportManagerWinDif));
            GC.KeepAlive(typeof(BELVOVIA.Reports.Products.LW.Win.ReportManagerWinLW));
            var catalogo = Assembly.Load(ReportManagerOptionsCatalogo.Assembly[eAssembly.ReportingCatalogoV001]);
            var products = Assembly.Load(ReportManagerOptions.Assmebly[eAssembly.ReportingWebV001]);
            // GetManifestResourceStream returns null for a name the assembly does not embed, so
            // the list gathers every such name from both dictionaries, and Assert.Empty prints
            // them if any are found.
            var missing = ReportManagerOptionsCatalogo.Resource.Values.Where(r => catalogo.GetManifestResourceStream(r) == null)
                .Concat(ReportManagerOptions.Resource.Values.Where(r => products.GetManifestResourceStream(r) == null))
                .ToList();
            Assert.Empty(missing);
        }
    }
}
