/*
 * Checks that the BIM service classes turn a data-point row into an XML product export. Each test
 * fills a service's dPoint and calls CreateExport with the row's Type, then parses the returned
 * string and asserts on element names and values. The AQS fan coil must carry cooling, heating,
 * ventilation and geometry data. The CNV convector carries heating plus geometry variables only,
 * and a code with no parameter row must throw.
 */
using SelteTra.DTOs.DataPointsDTOs;
using SelteTra.Services.BimServices;
using System;
using System.Linq;
using System.Xml.Linq;
using Xunit;

namespace SelteTra.Tests
{
    public class WaterUnitsBimTests
    {
        /// <summary>
        /// Trims any leading byte-order mark characters so parsing starts at the XML itself, and
        /// returns the root, which the tests treat as the product element.
        /// </summary>
        private static XElement Export(string xml) => XDocument.Parse(xml.TrimStart('\uFEFF')).Root;

        // The row frmAQS hands over for a size-2 fan coil (cooling _K into _F, heating _H into _C; capacities in kW, exported in W).
        [Fact]
        public void AQS_row_becomes_product_with_heating_cooling_air_and_geometry()
        {
            var bim = new AQSBimService
            {
                withBIMTrimble = true,
                idioma = "EN",
                dPoint = new AQSDataPointDTO
                {
                    Type = "AQS-EC-2-H-V-D-V2-V2-A-D-B-N-M-F1", CODIGO = "AQS-EC-2-H-V-D-V2-V2-A-D-B-N-M-F1", TEXTO = "Fan coil AQS size 2",
                    VR = 480, LWA = 38, CW_F = 410, QTT_F = 2.35, APW_F = 18.5, CW_C = 205, QTT_C = 2.9, APW_C = 6.2
                }
            };
            // The cadGeometry and variable assertions below depend on geometry lines existing for
            // this row.
            Assert.True(bim.HasGEOLines());
            var p = Export(bim.CreateExport(bim.dPoint.Type));

            Assert.Equal("product", p.Name.LocalName);
            Assert.Equal("AQS-EC-2-H-V-D-V2-V2-A-D-B-N-M-F1", (string)p.Element("orderCode"));
            Assert.Equal("fanCoil", (string)p.Element("componentType"));
            Assert.Equal("Fan coil AQS size 2", (string)p.Element("longDescription"));
            // Traced: QTT_F 2.35 kW × 1000 gives "2350", written with no decimal part.
            Assert.Equal("2350", (string)p.Element("coolingData").Element("thermalOutput"));
            // massFlow and pressureLoss are expected exactly as CW_C (205) and APW_C (6.2), with
            // no unit conversion.
            Assert.Equal("205", (string)p.Element("heatingData").Element("massFlow"));
            Assert.Equal("6.2", (string)p.Element("heatingData").Element("pressureLoss"));
            Assert.Equal("480", (string)p.Element("ventilationData").Element("airflow"));
            Assert.Contains("BOX", (string)p.Element("cadGeometry"));
            // Size 2 takes its own parameter row, not the one of another size.
            var L = p.Element("cadGeometryVariables").Elements("variable").Single(v => (string)v.Element("name") == "L");
            // Single fails the test if the variable L is missing or appears twice.
            Assert.Equal("1060", (string)L.Element("value"));
        }

        // The passive convector heats only: no cooling or air data; its order length joins the geometry.
        [Fact]
        public void CNV_row_exports_heating_only_with_its_length()
        {
            var bim = new CNVBimService
            {
                idioma = "ES",
                dPoint = new CNVDataPointDTO { Type = "CNV-230-110-1500-A", CODIGO = "CNV-230-110-1500-A", LG = "1500", L = 1400, CW_C = 95, QTT_C = 1100, APW_C = 2.1 }
            };
            var p = Export(bim.CreateExport(bim.dPoint.Type));

            // Null means the element is left out entirely, not written empty.
            Assert.Null(p.Element("componentType"));
            Assert.Null(p.Element("coolingData"));
            Assert.Null(p.Element("ventilationData"));
            // QTT_C of 1100 is expected unchanged, whereas the AQS test expects 2.35 to become
            // 2350.
            Assert.Equal("1100", (string)p.Element("heatingData").Element("thermalOutput"));
            // Each variable is flattened to "name=value" so the checks below ignore order.
            var names = p.Element("cadGeometryVariables").Elements("variable").Select(v => (string)v.Element("name") + "=" + (string)v.Element("value")).ToList();
            // No DTO field here holds 230; the expected value matches the code's second segment.
            Assert.Contains("B=230", names);
            Assert.Contains("LG=1500", names);
        }

        [Fact]
        public void Code_without_parameter_row_is_a_BIM_error()
        {
            var bim = new NBSBimService { dPoint = new NBSDataPointDTO { Type = "XYZ-1" } };
            // Assert.Throws matches the exact type Exception, so a subclass would fail this test.
            var ex = Assert.Throws<Exception>(() => bim.CreateExport(bim.dPoint.Type));
            Assert.Equal("BIM", ex.Message);
        }
    }
}
