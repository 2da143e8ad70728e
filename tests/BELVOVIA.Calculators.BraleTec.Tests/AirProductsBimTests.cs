using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs;
using BELVOVIA.Calculators.BraleTec.Services.BIMServices.Clapetas;
using BELVOVIA.Calculators.BraleTec.Services.BIMServices.Combis;
using BELVOVIA.Calculators.BraleTec.Services.BIMServices.Compuertas;
using BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores;
using BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores;
using BELVOVIA.Calculators.BraleTec.Services.BIMServices.Rejillas;
using BELVOVIA.Calculators.BraleTec.Services.BIMServices.Silenciadores;
using BELVOVIA.Calculators.BraleTec.Services.BIMServices.Valvulas;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using System.Xml.Serialization;
using Xunit;

namespace BELVOVIA.Calculators.BraleTec.Tests
{
    public class AirProductsBimTests
    {
        private static XElement Export(string xml) => XDocument.Parse(xml.TrimStart('\uFEFF')).Root;

        private static List<int> Curve(XElement product, string name) =>
            ((string)product.Element("ventilationData").Element("setting").Element(name)).Split(';').Select(int.Parse).ToList();

        private static string Variable(XElement product, string name) =>
            (string)product.Element("cadGeometryVariables").Elements("variable").Single(v => (string)v.Element("name") == name).Element("value");

        // Fire damper: the row of frmBKAEN; the damper calculator gives the curves over the size's limits.
        [Fact]
        public void BKAEN_row_exports_calculated_curves_and_size_geometry()
        {
            var bim = new BKAENBimService
            {
                withBIMTrimble = true,
                idioma = "EN",
                dPoint = new BKAENDataPointDTO
                {
                    Type = "BKAEN-0300-300-500-SV-0-0-72-HAN-Z00-R0-00", AirThrow = "intake",
                    B = 300, H = 300, L = 500, ASG = "", AirFlow = 1000, PressureLoss = 12, SoundLevel = 37
                }
            };
            Assert.True(bim.HasGEOLines() && bim.HasLimits());
            var p = Export(bim.CreateExport(bim.dPoint.Type));

            Assert.Equal("fireDamper", (string)p.Element("componentType"));
            Assert.Equal("300;2700", (string)p.Element("ventilationData").Element("airflowMinMax"));
            var dp = Curve(p, "pressureDiffCurveY");
            Assert.Equal(8, dp.Count);
            Assert.True(dp.Zip(dp.Skip(1), (a, b) => b > a).All(x => x));
            Assert.Equal("300", Variable(p, "B"));
            Assert.Equal("42.5", Variable(p, "x"));
            Assert.StartsWith("Fire damper BKA-EN", (string)p.Element("longDescription"));
        }

        // Splitter silencer: the MAKS calculator gives octave-band outcomes for each air flow.
        [Fact]
        public void MAKS_row_exports_octave_band_curves()
        {
            var bim = new MAKSBimService
            {
                idioma = "EN",
                dPoint = new MAKSDataPointDTO
                {
                    Type = "MAS-0600-0500-1200-100-3-SV-P1", AirThrow = "intake", Kind = "MAS", Material = "SV", Profile = "P1",
                    B = 600, H = 500, L = 1200, K = 100, Ka = 3, S = 100, AirFlow = 3000, PressureLoss = 30, SoundLevel = 35
                }
            };
            var p = Export(bim.CreateExport(bim.dPoint.Type));

            Assert.Null(p.Element("componentType"));
            var setting = p.Element("ventilationData").Element("setting");
            Assert.Equal(8, ((string)setting.Element("pressureDiffCurveX")).Split(';').Length);
            Assert.Contains(setting.Descendants(), e => e.Name.LocalName.StartsWith("attenuation") && !string.IsNullOrEmpty((string)e));
            Assert.Equal("100", Variable(p, "S"));
        }

        // The silencers' type code goes into the XML as the plain "L_SD".
        [Theory]
        [InlineData(typeof(MAKSExportDTO))] [InlineData(typeof(MWSKExportDTO))] [InlineData(typeof(RSExportDTO))]
        public void Silencer_export_writes_the_plain_type_code(Type dto)
        {
            var xml = new StringWriter();
            new XmlSerializer(dto).Serialize(xml, Activator.CreateInstance(dto));
            Assert.Equal("L_SD", (string)Export(xml.ToString()).Element("typeVentilation"));
        }

        // The services that take their curves from the calculated row: at the row's own air flow
        // they give its pressure loss and sound level; twice the air flow gives four times the
        // pressure loss and 15 dB more.
        public static IEnumerable<object[]> RowServices()
        {
            yield return new object[] { "grille", (Func<string>)(() => { var s = new KGBimService { idioma = "EN", dPoint = new KGDataPointDTO { Type = "KG-Q-08-0225-125-N-L000-SV-0000-SM-ER0-BN", AirThrow = "intake", L = 225, H = 125, AirFlow = 225, PressureLoss = 10, SoundLevel = 25 } }; return s.CreateExport(s.dPoint.Type); }), "ST", "225" };
            yield return new object[] { "grille 225x425", (Func<string>)(() => { var s = new KGBimService { idioma = "EN", dPoint = new KGDataPointDTO { Type = "KG-Q-08-0425-225-N-L000-SV-0000-SM-ER0-BN", AirThrow = "intake", L = 425, H = 225, AirFlow = 800, PressureLoss = 10, SoundLevel = 25 } }; return s.CreateExport(s.dPoint.Type); }), "SD", "225" };
            yield return new object[] { "flap", (Func<string>)(() => { var s = new HKBimService { idioma = "EN", dPoint = new HKDataPointDTO { Type = "HK-P-0400-0400-SV-W01-R-E000-AU-NA-ER0-RB0-ES0", AirThrow = "outtake", B = 400, H = 400, AirFlow = 2300, PressureLoss = 10, SoundLevel = 25 } }; return s.CreateExport(s.dPoint.Type); }), "B", "400" };
            yield return new object[] { "regulator", (Func<string>)(() => { var s = new VARSBimService { idioma = "EN", dPoint = new VARSDataPointDTO { Type = "VARS-200-SV-A068-2-0", AirThrow = "intake", NW = 200, AirFlow = 650, PressureLoss = 10, SoundLevel = 25 } }; return s.CreateExport(s.dPoint.Type); }), "NW", "200" };
        }

        [Theory]
        [MemberData(nameof(RowServices))]
        public void Row_service_exports_curves_through_the_row_and_geometry(string family, Func<string> export, string variable, string value)
        {
            var p = Export(export());
            var flows = Curve(p, "pressureDiffCurveX");
            var dp = Curve(p, "pressureDiffCurveY");
            var lw = Curve(p, "soundLevelCurveY");
            int q = int.Parse((string)p.Element("attributes").Elements("attribute").Single(a => (string)a.Element("name") == "airFlow").Element("value"));
            for (int i = 0; i < flows.Count; i++)
            {
                double r = (double)flows[i] / q;
                Assert.Equal((int)Math.Round(10 * r * r), dp[i]);
                Assert.Equal((int)Math.Round(25 + 50 * Math.Log10(r)), lw[i]);
            }
            Assert.Equal(8, flows.Count);
            Assert.True(value == Variable(p, variable), family);
            Assert.False(string.IsNullOrEmpty((string)p.Element("cadGeometry")), family);
        }

        // Every air service that a product screen creates loads its limits when it is created
        // (the constructor throws without them).
        [Theory]
        [InlineData(typeof(_4DEBimService))] [InlineData(typeof(_4DFBimService))] [InlineData(typeof(AUDIXBimService))] [InlineData(typeof(CDDBimService))]
        [InlineData(typeof(DAVBimService))] [InlineData(typeof(DOBimService))] [InlineData(typeof(DQJFBimService))] [InlineData(typeof(DSABimService))]
        [InlineData(typeof(DSCLBimService))] [InlineData(typeof(DSCXLBimService))] [InlineData(typeof(DSXWBimService))] [InlineData(typeof(IDABimService))]
        [InlineData(typeof(IKABimService))] [InlineData(typeof(LWDBimService))] [InlineData(typeof(PUSHBimService))] [InlineData(typeof(QABimService))]
        [InlineData(typeof(SARPBimService))] [InlineData(typeof(SARQBimService))] [InlineData(typeof(WDABimService))]
        [InlineData(typeof(ALBimService))] [InlineData(typeof(BSGBimService))] [InlineData(typeof(DBBRRBimService))] [InlineData(typeof(IBQBimService))]
        [InlineData(typeof(IBRBimService))] [InlineData(typeof(KGBimService))] [InlineData(typeof(KGRRBimService))] [InlineData(typeof(PABimService))] [InlineData(typeof(WGABimService))]
        [InlineData(typeof(HKBimService))] [InlineData(typeof(JKBimService))]
        [InlineData(typeof(COMBIDSCBimService))] [InlineData(typeof(COMBIPILBimService))]
        [InlineData(typeof(VARSBimService))] [InlineData(typeof(VASBimService))] [InlineData(typeof(VLVBimService))] [InlineData(typeof(VMPQBimService))]
        [InlineData(typeof(VMPRBimService))] [InlineData(typeof(VPEXBimService))] [InlineData(typeof(VQEXBimService))] [InlineData(typeof(VRAQBimService))]
        [InlineData(typeof(VRARBimService))] [InlineData(typeof(VREXBimService))]
        [InlineData(typeof(BKAENBimService))] [InlineData(typeof(MAKSBimService))] [InlineData(typeof(MWSKBimService))]
        [InlineData(typeof(BKPENBimService))] [InlineData(typeof(BSKRPRBimService))] [InlineData(typeof(BSKRPREUBimService))] [InlineData(typeof(COMBIDQJBimService))]
        [InlineData(typeof(RSBimService))] [InlineData(typeof(SVAFFBimService))] [InlineData(typeof(SVAFSBimService))] [InlineData(typeof(PIANOBimService))]
        [InlineData(typeof(DBBBimService))] [InlineData(typeof(DQJBimService))] [InlineData(typeof(DQJSLBimService))] [InlineData(typeof(DSCBimService))]
        [InlineData(typeof(DSCPLBimService))] [InlineData(typeof(DSCXLSBimService))] [InlineData(typeof(IGABimService))] [InlineData(typeof(PILBimService))]
        [InlineData(typeof(VAQSBimService))]
        [InlineData(typeof(BDABimService))] [InlineData(typeof(DHVBimService))] [InlineData(typeof(DQFBimService))] [InlineData(typeof(DQJARBimService))]
        [InlineData(typeof(DQJSLCBimService))] [InlineData(typeof(DSXBimService))] [InlineData(typeof(DSXLBimService))] [InlineData(typeof(STVBimService))]
        [InlineData(typeof(TVOBimService))]
        public void Screen_service_loads_its_limits(Type service)
        {
            dynamic s = Activator.CreateInstance(service);
            Assert.True(s.HasLimits());
        }

        // Rotational diffusers on a plate: the diffuser calculator gives the curves of the code's
        // size and number of diffusers, the flow shared among them.
        [Fact]
        public void SARP_row_exports_curves_from_the_diffuser_calculator()
        {
            var bim = new SARPBimService
            {
                idioma = "ES",
                dPoint = new SARPDataPointDTO { Type = "SARP-200-SB-4-0600-0600-9010-SM", AirThrow = "intake", NW = 200, Difusers = 4, L = 600, B = 600, AirFlow = 600, PressureLoss = 20, SoundLevel = 35 }
            };
            Assert.True(bim.HasGEOLines());
            var p = Export(bim.CreateExport(bim.dPoint.Type));
            var flows = Curve(p, "pressureDiffCurveX");
            var dp = Curve(p, "pressureDiffCurveY");
            Assert.NotEmpty(flows);
            Assert.All(flows, q => Assert.InRange(q, 480, 2800));
            Assert.True(dp.Zip(dp.Skip(1), (a, b) => b > a).All(x => x));
            Assert.Contains("4 difusores", (string)p.Element("longDescription"));
        }

        [Fact]
        public void Code_outside_the_limits_is_a_BIM_error()
        {
            var s = new KGBimService { idioma = "EN", dPoint = new KGDataPointDTO { Type = "KG-Q-08-1225-525-N", AirFlow = 900, PressureLoss = 10, SoundLevel = 25 } };
            var ex = Assert.Throws<Exception>(() => s.CreateExport(s.dPoint.Type));
            Assert.Equal("BIM", ex.Message);
        }
    }
}
