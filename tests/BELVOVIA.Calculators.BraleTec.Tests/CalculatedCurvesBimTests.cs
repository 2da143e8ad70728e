/*
 * Runs each product's BIM service on a data-point row filled the way its selection screen fills
 * it, parses the XML export and checks that the curves come from the calculator and not from the
 * row's single point. Rows yields three values per product: a family label used only in failure
 * messages, a deferred builder that sets idioma and dPoint and calls CreateExport with the row's
 * own Type, and the expected start of the long description. The theory reads the flow, pressure
 * and sound curves from ventilationData/setting and checks their counts and trends, the
 * description and the CAD geometry. Two regulator tests check that the air-flow limits and the
 * description follow the size in the code, one of them under a Spanish culture.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.Services.BIMServices.Combis;
using BELVOVIA.Calculators.BraleTec.Services.BIMServices.Compuertas;
using BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores;
using BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores;
using BELVOVIA.Calculators.BraleTec.Services.BIMServices.Valvulas;
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Threading;
using System.Xml.Linq;
using Xunit;

namespace BELVOVIA.Calculators.BraleTec.Tests
{
    /// <summary>
    /// Services whose curves come from their product's calculator, for the rows that the product
    /// screens send: eight air flows over the size's limits, each with the calculator's pressure
    /// loss, and the geometry of the code.
    /// </summary>
    public class CalculatedCurvesBimTests
    {
        /// <summary>
        /// Parses the export text and returns only its root element; TrimStart drops any leading
        /// U+FEFF byte-order mark so parsing starts at the markup, and it leaves text without one
        /// unchanged.
        /// </summary>
        private static XElement Export(string xml) => XDocument.Parse(xml.TrimStart('\uFEFF')).Root;

        /// <summary>
        /// Reads ventilationData/setting/name as a semicolon list of integers, so "120;180;250"
        /// gives [120, 180, 250]. A missing ventilationData or setting makes the chained Element
        /// calls throw NullReferenceException, and a missing curve element casts to null so Split
        /// throws. An empty entry (from "" or a trailing ';') or a decimal value fails int.Parse
        /// with FormatException. Each of these fails the test instead of returning a shorter curve.
        /// </summary>
        private static List<int> Curve(XElement product, string name) =>
            ((string)product.Element("ventilationData").Element("setting").Element(name)).Split(';').Select(int.Parse).ToList();

        /// <summary>
        /// Each object[] matches the theory's three parameters in order. The builder is a Func, so
        /// creating the service and running its calculator happen only when the test invokes it,
        /// inside that row's run, and not while the rows are enumerated.
        /// </summary>
        public static IEnumerable<object[]> Rows()
        {
            // Every builder sets idioma to EN, so every expected description in this list is
            // English text. The AirFlow, PressureLoss and SoundLevel given are one point, while
            // the theory expects eight calculated points over the size's limits.
            yield return new object[] { "damper", (Func<string>)(() => { var s = new BKPENBimService { idioma = "EN", dPoint = new BKPENDataPointDTO { Type = "BKPEN-200-150-170-SV-0-0-72-HAN-Z00-R0-00", AirThrow = "intake", B = 200, H = 150, ASG = "", AirFlow = 500, PressureLoss = 30, SoundLevel = 42 } }; return s.CreateExport(s.dPoint.Type); }), "Fire damper BKP-EN | B = 200 mm | H = 150 mm" };
            // The combi rows carry the diffuser's size and an Accesory code for the plenum box
            // with the same size, here COMBIDQJ-400 and SAKC-DQJ-400-DK0-GD0, and the expected
            // description names Size 400.
            yield return new object[] { "combi", (Func<string>)(() => { var s = new COMBIDQJBimService { idioma = "EN", dPoint = new COMBIDQJDataPointDTO { Type = "COMBIDQJ-400-LS9005-9010", NW = 400, AirThrow = "intake", BladesColor = "LS9005", FaceplateColor = "9010", SAKCDamper = "DK0", SAKCRubber = "GD0", AirFlow = 300, PressureLoss = 25, SoundLevel = 35, Accesory = "SAKC-DQJ-400-DK0-GD0", AccesoryText = "Plenum box" } }; return s.CreateExport(s.dPoint.Type); }), "Combi COMBIDQJ: diffuser on plenum box | Size 400" };
            // An outtake row: NW 125 agrees with the 125 in its code, and the description gives
            // that NW in millimetres.
            yield return new object[] { "valve", (Func<string>)(() => { var s = new SVAFFBimService { idioma = "EN", dPoint = new SVAFFDataPointDTO { Type = "SVAFF-125-9010", NW = 125, AirThrow = "outtake", GapWidth = 0, Options = "", AirFlow = 108, PressureLoss = 40, SoundLevel = 30 } }; return s.CreateExport(s.dPoint.Type); }), "Extract air valve SVAFF | NW = 125 mm" };
            // The expected text is only a prefix, so whatever the regulator's description adds
            // after Plenum box is not checked here.
            yield return new object[] { "plenum regulator", (Func<string>)(() => { var s = new PIANOBimService { idioma = "EN", dPoint = new PIANODataPointDTO { Type = "PIANO-K-20-SV-Z-A068-2-0600-0600-NA-DS0-H0", Model = "K", AirThrow = "intake", NW = 20, Material = "SV", Motor = "A068", MotorText = "A068", Mode = "2", DS = "DS0", HeatingRegister = "H0", DamperPosition = "NA", AirFlow = 600, PressureLoss = 100, SoundLevel = 30 } }; return s.CreateExport(s.dPoint.Type); }), "Plenum box" };
            // The QA screen's code: its execution, size and material texts must exist for the description.
            yield return new object[] { "diffuser", (Func<string>)(() => { var s = new QABimService { idioma = "EN", dPoint = new QADataPointDTO { Type = "QA-K-0250-1000-SV-0000-GD0-DV0", AirThrow = "intake", NW = 250, L = 1000, AirFlow = 500, PressureLoss = 20, SoundLevel = 30 } }; return s.CreateExport(s.dPoint.Type); }), "QA diffuser | Execution K | NW = 250 mm | Length 1000 mm | Galvanised steel" };
            // The DQJ screen's row: its damper, air jet and ceiling go to the calculator with each air flow.
            yield return new object[] { "square diffuser", (Func<string>)(() => { var s = new DQJBimService { idioma = "EN", dPoint = new DQJDataPointDTO { Type = "DQJ-Q-SR-Z-400-SB-9010-000-PS-L9010-A-SM-A0", NW = 400, AirThrow = "intake", OpenDamper = "100", AirJet = "B", CeilingInfluence = "SI", AirFlow = 400, PressureLoss = 17, SoundLevel = 27 } }; return s.CreateExport(s.dPoint.Type); }), "Square ceiling diffuser | Execution Q" };
            // The DQJSL screen's row: its damper and air stream (LAMAS) go to the calculator with each air flow.
            yield return new object[] { "square slot diffuser", (Func<string>)(() => { var s = new DQJSLBimService { idioma = "EN", dPoint = new DQJSLDataPointDTO { Type = "DQJSL-Z-400-SB-9010-L9010-B-SM-0", NW = 400, AirThrow = "intake", OpenDamper = "100", AirJet = "B", Accesory = "", AirFlow = 500, PressureLoss = 26, SoundLevel = 29 } }; return s.CreateExport(s.dPoint.Type); }), "DQJSL diffuser | Supply air | Size 400" };
            // The DSC screen's row carries only its code: slots, blades and length come from it.
            yield return new object[] { "slot diffuser", (Func<string>)(() => { var s = new DSCBimService { idioma = "EN", dPoint = new DSCDataPointDTO { Type = "DSC-2-Z-V-9010-9010-H-0-01500-SM-0-0", AirThrow = "intake", AirFlow = 300, PressureLoss = 20, SoundLevel = 30 } }; return s.CreateExport(s.dPoint.Type); }), "DSC diffuser | Execution 2" };
            // The other slot diffusers' rows as their screens send them: length and air from the row or the code, slots and blades from the code.
            yield return new object[] { "linear slot diffuser", (Func<string>)(() => { var s = new DSCLBimService { idioma = "EN", dPoint = new DSCLDataPointDTO { Type = "DSCL-1-Z-V-9010-L9010-H-0-01500-SM-15-0-0", L = 1500, AirThrow = "intake", OpenDamper = "0", Slot = "1", Blade = "H", Accesory = "", AirFlow = 300, PressureLoss = 21, SoundLevel = 36 } }; return s.CreateExport(s.dPoint.Type); }), "DSCL diffuser | Execution 1" };
            // An outtake row whose L = 1000 agrees with the 01000 segment of its code.
            yield return new object[] { "extract slot diffuser", (Func<string>)(() => { var s = new DSCXLBimService { idioma = "EN", dPoint = new DSCXLDataPointDTO { Type = "DSCXL-1-A-V-9010-0000-0-0-01000-SM-15-0-0", L = 1000, AirThrow = "outtake", OpenDamper = "0", Slot = "1", Blade = "0", Accesory = "", AirFlow = 300, PressureLoss = 36, SoundLevel = 36 } }; return s.CreateExport(s.dPoint.Type); }), "DSCXL diffuser | Execution 1" };
            yield return new object[] { "short slot diffuser", (Func<string>)(() => { var s = new DSCXLSBimService { idioma = "EN", dPoint = new DSCXLSDataPointDTO { Type = "DSCXLS-1-Z-V-9010-L9010-H-0-01500-SM-15-0-0", L = 1500, AirThrow = "intake", OpenDamper = "0", Slot = "1", Blade = "H", Accesory = "", AirFlow = 300, PressureLoss = 10, SoundLevel = 25 } }; return s.CreateExport(s.dPoint.Type); }), "DSCXLS diffuser | Execution 1" };
            // The DSX and DSXL rows set only Type, AirThrow and the three point values, so
            // everything else comes from the code; the expected description starts with the digit
            // that follows the family prefix, 2 in DSX-2.
            yield return new object[] { "multi-slot diffuser", (Func<string>)(() => { var s = new DSXBimService { idioma = "EN", dPoint = new DSXDataPointDTO { Type = "DSX-2-Z-V-9010-9010-H-0-01500-SM-0-0", AirThrow = "intake", AirFlow = 450, PressureLoss = 17, SoundLevel = 27 } }; return s.CreateExport(s.dPoint.Type); }), "DSX diffuser | Execution 2" };
            yield return new object[] { "long multi-slot diffuser", (Func<string>)(() => { var s = new DSXLBimService { idioma = "EN", dPoint = new DSXLDataPointDTO { Type = "DSXL-3-A-V-9010-0000-H-0-02000-SM-0-0", AirThrow = "outtake", AirFlow = 800, PressureLoss = 10, SoundLevel = 24 } }; return s.CreateExport(s.dPoint.Type); }), "DSXL diffuser | Execution 3" };
            yield return new object[] { "slot diffuser of fixed lengths", (Func<string>)(() => { var s = new DSXWBimService { idioma = "EN", dPoint = new DSXWDataPointDTO { Type = "DSXW-2-Z-S0-ELOX-L9005-L-N-00600-VM-E0-B0", L = 600, AirThrow = "intake", OpenDamper = "0", Slot = "2", Blade = "", Accesory = "", AirFlow = 300, PressureLoss = 25, SoundLevel = 31 } }; return s.CreateExport(s.dPoint.Type); }), "DSXW diffuser | Execution 2" };
            // The plaster slot diffuser's rows carry the DSC code of the calculator it inherits.
            yield return new object[] { "plaster slot diffuser", (Func<string>)(() => { var s = new DSCPLBimService { idioma = "EN", dPoint = new DSCPLDataPointDTO { Type = "DSC-3-A-V-9010-0000-H-0-02000-SM-0-0", AirThrow = "outtake", AirFlow = 600, PressureLoss = 25, SoundLevel = 35 } }; return s.CreateExport(s.dPoint.Type); }), "DSC diffuser | Execution 3" };
            // The combis' rows: supply or extract as their air; COMBIDSC's slots from its code, its length from the row.
            yield return new object[] { "slot combi", (Func<string>)(() => { var s = new COMBIDSCBimService { idioma = "EN", dPoint = new COMBIDSCDataPointDTO { Type = "COMBIDSC-2-ZA-R0-ELOX-L9005-S-N-01500-FV-E0-Z0-BS0", AirThrow = "outtake", L = 1500, Slot = "2", SlotPosition = "S0", Blade = "S", Temperature = "", AirFlow = 400, PressureLoss = 22, SoundLevel = 33, Accesory = "SAKC-DSC-2-01500-S0" } }; return s.CreateExport(s.dPoint.Type); }), "Slot diffuser DSC on plenum box | 2 slots" };
            // NW 500 appears in the code, in the accessory SAKC-PIL-500-DK0-GD0 and in the
            // expected Size 500.
            yield return new object[] { "round combi", (Func<string>)(() => { var s = new COMBIPILBimService { idioma = "EN", dPoint = new COMBIPILDataPointDTO { Type = "COMBIPIL-500-9010", NW = 500, AirThrow = "intake", FaceplateColor = "9010", SAKCDamper = "DK0", SAKCRubber = "GD0", AirFlow = 300, PressureLoss = 18, SoundLevel = 34, Accesory = "SAKC-PIL-500-DK0-GD0" } }; return s.CreateExport(s.dPoint.Type); }), "Combi COMBIPIL: diffuser on plenum box | Size 500" };
            // The other diffusers' rows as their screens send them: size, air, slots and jet from the row or the code.
            yield return new object[] { "slot diffuser of fixed length", (Func<string>)(() => { var s = new DSABimService { idioma = "EN", dPoint = new DSADataPointDTO { Type = "DSA-F0-01000-2-0-SV-9010-0-SM-0-0", L = 1000, AirThrow = "intake", Slots = 2, OpenDamper = "0", Accesory = "", AirFlow = 200, PressureLoss = 30, SoundLevel = 30 } }; return s.CreateExport(s.dPoint.Type); }), "DSA diffuser | Execution F0" };
            // C# identifiers cannot start with a digit, so the 4DE and 4DF service and DTO classes
            // carry a leading underscore while their Type codes begin with 4DE and 4DF.
            yield return new object[] { "four-way diffuser", (Func<string>)(() => { var s = new _4DEBimService { idioma = "EN", dPoint = new _4DEDataPointDTO { Type = "4DE-Z-315-SB-9010-L9010-H-SM-SN-B0", NW = 315, AirThrow = "intake", OpenDamper = "0", AirJet = "H", SSK = "SN", Accesory = "", AirFlow = 300, PressureLoss = 20, SoundLevel = 28 } }; return s.CreateExport(s.dPoint.Type); }), "Four-way diffuser | Supply air | Size 315" };
            yield return new object[] { "four-way plate diffuser", (Func<string>)(() => { var s = new _4DFBimService { idioma = "EN", dPoint = new _4DFDataPointDTO { Type = "4DF-A-400-SB-9010-SM", NW = 400, AirThrow = "outtake", OpenDamper = "0", Accesory = "", AirFlow = 500, PressureLoss = 20, SoundLevel = 27 } }; return s.CreateExport(s.dPoint.Type); }), "4DF diffuser | Extract air | Size 400" };
            yield return new object[] { "swirl diffuser", (Func<string>)(() => { var s = new IDABimService { idioma = "EN", dPoint = new IDADataPointDTO { Type = "IDA-1-ZV-200-SB-000-9010-VM-B0-E000", NW = 200, AirThrow = "intake", OpenDamper = "0", SAK = "NO", Temperature = "C", Accesory = "", AirFlow = 300, PressureLoss = 34, SoundLevel = 31 } }; return s.CreateExport(s.dPoint.Type); }), "IDA diffuser | Execution 1" };
            yield return new object[] { "round ceiling diffuser", (Func<string>)(() => { var s = new IKABimService { idioma = "EN", dPoint = new IKADataPointDTO { Type = "IKA-250-9010-BS0-DV0-GD0-E000", NW = 250, AirThrow = "intake", OpenDamper = "0", SAK = "", Temperature = "F", Accesory = "", AirFlow = 500, PressureLoss = 20, SoundLevel = 30 } }; return s.CreateExport(s.dPoint.Type); }), "IKA diffuser | Size 250" };
            // The largest single air flow in this list, 2000, with only NW and the air direction
            // set; intake shows as Supply air in the description, as in the other intake rows.
            yield return new object[] { "large swirl diffuser", (Func<string>)(() => { var s = new IGABimService { idioma = "EN", dPoint = new IGADataPointDTO { Type = "IGA-500-Z-9010-DV1-GD0-E083", NW = 500, AirThrow = "intake", AirFlow = 2000, PressureLoss = 30, SoundLevel = 39 } }; return s.CreateExport(s.dPoint.Type); }), "IGA diffuser | Size 500 | Supply air" };
            yield return new object[] { "plate diffuser", (Func<string>)(() => { var s = new WDABimService { idioma = "EN", dPoint = new WDADataPointDTO { Type = "WDA-1-315-S0-9010-DS0-RS-B0-BN-DV0-E000-AA-0000", NW = 315, AirThrow = "intake", OpenDamper = "0", Disc = "0", Reduction = "RS", AirFlow = 600, PressureLoss = 22, SoundLevel = 30 } }; return s.CreateExport(s.dPoint.Type); }), "WDA diffuser | Execution 1 | Size 315" };
            yield return new object[] { "perforated diffuser", (Func<string>)(() => { var s = new CDDBimService { idioma = "EN", dPoint = new CDDDataPointDTO { Type = "CDD-N-A-Q-Z-600-SB-9010-SM", AirThrow = "intake", AirVolume = "N", DrillPattern = "A", OpenDamper = "0", Accesory = "", AirFlow = 300, PressureLoss = 56, SoundLevel = 33 } }; return s.CreateExport(s.dPoint.Type); }), "CDD diffuser | Normal flow" };
            yield return new object[] { "jet diffuser", (Func<string>)(() => { var s = new PUSHBimService { idioma = "EN", dPoint = new PUSHDataPointDTO { Type = "PUSH-03-200-SV-0000-360-SM-AA-E000-DV0-KA0-AD0", NW = 200, AirThrow = "intake", AirJet = "H", AirVolumeRegulation = "360", AirThrowAngle = "0", AirFlow = 300, PressureLoss = 34, SoundLevel = 31 } }; return s.CreateExport(s.dPoint.Type); }), "PUSH diffuser" };
            yield return new object[] { "linear plate diffuser", (Func<string>)(() => { var s = new LWDBimService { idioma = "EN", dPoint = new LWDDataPointDTO { Type = "LWD-1-P1-00600-100-0-SB-9010-9010-9010-SM", L = 600, H = 100, AirThrow = "intake", CeilingInfluence = "SI", Spigot = "S1", AirJet = "R", OpenDamper = "0", Accesory = "", AirFlow = 300, PressureLoss = 56, SoundLevel = 33 } }; return s.CreateExport(s.dPoint.Type); }), "LWD diffuser | Execution 1" };
            yield return new object[] { "linear slot diffuser on sides", (Func<string>)(() => { var s = new DBBBimService { idioma = "EN", dPoint = new DBBDataPointDTO { Type = "DBB-A-Z2-01000-300-N-SB-9010-L9005-SM-SN-B0", L = 1000, H = 300, Sides = 2, AirThrow = "intake", OpenDamper = "100", CeilingInfluence = "SI", Accesory = "", AirFlow = 300, PressureLoss = 30, SoundLevel = 30 } }; return s.CreateExport(s.dPoint.Type); }), "DBB diffuser | Execution A" };
            // The DQJSL screen's subclasses send their size, damper, air stream, plenum or gap with the row; the calculator runs at each air flow.
            yield return new object[] { "square slot diffuser with plenum", (Func<string>)(() => { var s = new DQJSLCBimService { idioma = "EN", dPoint = new DQJSLCDataPointDTO { Type = "DQJSLC-Z-400-SB-9010-L9010-B-SM-A0-0", NW = 400, AirThrow = "intake", OpenDamper = "100", AirJet = "B", Accesory = "", AirFlow = 500, PressureLoss = 26, SoundLevel = 29 } }; return s.CreateExport(s.dPoint.Type); }), "DQJSLC diffuser | Supply air | Size 400" };
            // The family label repeats the WDA row's; it serves only as an assertion message, so
            // the expected description is what tells the two rows' failures apart.
            yield return new object[] { "plate diffuser", (Func<string>)(() => { var s = new DQFBimService { idioma = "EN", dPoint = new DQFDataPointDTO { Type = "DQF-R-A-500-SB-9010-SM-0", NW = 500, AirThrow = "outtake", OpenDamper = "100", SAK = "NO", Accesory = "", AirFlow = 600, PressureLoss = 16, SoundLevel = 27 } }; return s.CreateExport(s.dPoint.Type); }), "DQF diffuser | Execution R | Extract air" };
            yield return new object[] { "round plate diffuser", (Func<string>)(() => { var s = new DHVBimService { idioma = "EN", dPoint = new DHVDataPointDTO { Type = "DHV-R-Z-200-SB-9010-SM-0-0", NW = 200, AirThrow = "intake", OpenDamper = "100", SAK = "NO", Accesory = "", AirFlow = 300, PressureLoss = 34, SoundLevel = 31 } }; return s.CreateExport(s.dPoint.Type); }), "DHV diffuser | Execution R | Supply air" };
            yield return new object[] { "basket diffuser", (Func<string>)(() => { var s = new BDABimService { idioma = "EN", dPoint = new BDADataPointDTO { Type = "BDA-SB-200-0", NW = 200, AirThrow = "intake", OpenDamper = "100", Accesory = "", AirFlow = 200, PressureLoss = 16, SoundLevel = 27 } }; return s.CreateExport(s.dPoint.Type); }), "BDA diffuser | Galvanised steel | Size 200" };
            // STV and TVO rows add a numeric Gap next to NW; TVO is an outtake row, so its
            // description reads Extract air.
            yield return new object[] { "gap diffuser", (Func<string>)(() => { var s = new STVBimService { idioma = "EN", dPoint = new STVDataPointDTO { Type = "STV-Z-250-SB--SM-0", NW = 250, Gap = 10, AirThrow = "intake", AirFlow = 400, PressureLoss = 25, SoundLevel = 29 } }; return s.CreateExport(s.dPoint.Type); }), "STV diffuser | Supply air | Size 250" };
            yield return new object[] { "ring diffuser", (Func<string>)(() => { var s = new TVOBimService { idioma = "EN", dPoint = new TVODataPointDTO { Type = "TVO-A-100-SB-SM-0", NW = 100, Gap = 1, AirThrow = "outtake", AirFlow = 300, PressureLoss = 41, SoundLevel = 32 } }; return s.CreateExport(s.dPoint.Type); }), "TVO diffuser | Extract air | Size 100" };
            // Unlike the other DQJ family rows, DQJAR's row sets no OpenDamper.
            yield return new object[] { "square diffuser without damper", (Func<string>)(() => { var s = new DQJARBimService { idioma = "EN", dPoint = new DQJARDataPointDTO { Type = "DQJAR-Z-500-SB-9010-L9010-A-SM-0", NW = 500, AirThrow = "intake", AirJet = "A", Accesory = "", AirFlow = 300, PressureLoss = 15, SoundLevel = 23 } }; return s.CreateExport(s.dPoint.Type); }), "DQJAR diffuser | Supply air | Size 500" };
            // The DAV, SARQP and DQJF screens' rows: damper, air jet and ceiling from the row; air and size from the code.
            yield return new object[] { "high-velocity diffuser", (Func<string>)(() => { var s = new DAVBimService { idioma = "EN", dPoint = new DAVDataPointDTO { Type = "DAV-Q-Z-200-SB-9010-000-VM-B0", NW = 200, AirThrow = "intake", OpenDamper = "100", Accesory = "", AirFlow = 400, PressureLoss = 60, SoundLevel = 33 } }; return s.CreateExport(s.dPoint.Type); }), "DAV diffuser | Execution Q | Supply air | Size 200" };
            // The service is SARQBimService but the row's Type starts with SAR, and the expected
            // description names no family code, only Round swirl diffuser and the size.
            yield return new object[] { "round swirl diffuser", (Func<string>)(() => { var s = new SARQBimService { idioma = "EN", dPoint = new SARQDataPointDTO { Type = "SAR-200-SB-9010-SM-A0", NW = 200, AirThrow = "intake", AirFlow = 200, PressureLoss = 35, SoundLevel = 32 } }; return s.CreateExport(s.dPoint.Type); }), "Round swirl diffuser | Size 200" };
            yield return new object[] { "square diffuser with filter", (Func<string>)(() => { var s = new DQJFBimService { idioma = "EN", dPoint = new DQJFDataPointDTO { Type = "DQJF-R-SR-Z-400-SB-9010-000-PS-L9010-B-SM-A0", NW = 400, AirThrow = "intake", OpenDamper = "100", AirJet = "B", CeilingInfluence = "SI", AirFlow = 600, PressureLoss = 38, SoundLevel = 31 } }; return s.CreateExport(s.dPoint.Type); }), "Square ceiling diffuser with filter | Execution R" };
        }

        [Theory]
        [MemberData(nameof(Rows))]
        public void Row_exports_the_calculators_curves_over_its_limits(string family, Func<string> export, string description)
        {
            var p = Export(export());
            var flows = Curve(p, "pressureDiffCurveX");
            var dp = Curve(p, "pressureDiffCurveY");
            var lw = Curve(p, "soundLevelCurveY");
            // Only the flow and pressure lists must hold exactly eight points; the sound curve's
            // length is not checked, only its ends. The family label names the row when the
            // combined condition fails.
            Assert.True(flows.Count == 8 && dp.Count == 8, family);
            // Zip pairs each pressure with the next one, so [10, 12, 12, 15] gives true, true,
            // true and passes, while [10, 9, ...] fails; equal neighbours are allowed. For sound
            // only the ends are compared, so a one-point sound curve fails because Last equals
            // First.
            Assert.True(dp.Zip(dp.Skip(1), (a, b) => b >= a).All(x => x) && lw.Last() > lw.First(), family);
            // A prefix match: a missing longDescription casts to null and fails, and any text
            // after the expected prefix is not checked.
            Assert.StartsWith(description, (string)p.Element("longDescription"));
            // A missing cadGeometry element casts to null and counts as empty, so absence and an
            // empty element both fail.
            Assert.False(string.IsNullOrEmpty((string)p.Element("cadGeometry")), family);
        }

        // Rectangular VAV regulator: the limits are those of the code's B x H (VQEX-HU-0400-0200 is
        // B 400, H 200), so the calculator finds the size at every air flow. The regulators read
        // their minimum pressure back in the program's culture.
        [Fact]
        public void VQEX_row_exports_curves_of_its_own_size()
        {
            // The thread culture is saved so the finally block can restore it for whatever runs
            // next on this thread.
            var culture = Thread.CurrentThread.CurrentCulture;
            // es-ES writes decimals with a comma, so any number the regulator formats and reads
            // back goes through a comma separator here.
            Thread.CurrentThread.CurrentCulture = new CultureInfo("es-ES");
            try
            {
                // idioma ES makes the long description Spanish, hence Ancho and Alto below; B 400
                // and H 200 agree with the 0400-0200 in the code.
                var s = new VQEXBimService { idioma = "ES", dPoint = new VQEXDataPointDTO { Type = "VQEX-HU-0400-0200-SV-A098-2-01500-04800-DS0-NA", AirThrow = "intake", Motor = "A098", MotorText = "A098", Mode = "2", Damper = "NA", DS = "DS0", Material = "SV", B = 400, H = 200, AirFlow = 1500, PressureLoss = 100, SoundLevel = 40 } };
                var p = Export(s.CreateExport(s.dPoint.Type));
                // The limits are compared as exact text, minimum then maximum separated by ';'.
                // The VAQS test expects the same 600;3000 for its own 400 x 200 code.
                Assert.Equal("600;3000", (string)p.Element("ventilationData").Element("airflowMinMax"));
                var lw = Curve(p, "soundLevelCurveY");
                Assert.Equal(8, lw.Count);
                // Stricter than the theory: each sound point must be louder than the one before,
                // so [30, 33, 35, ...] passes but a repeated value fails.
                Assert.True(lw.Zip(lw.Skip(1), (a, b) => b > a).All(x => x));
                Assert.Contains("Ancho B 400 mm | Alto H 200 mm", (string)p.Element("longDescription"));

                // The same service, given the next size, describes that size and not the first.
                s.dPoint = new VQEXDataPointDTO { Type = "VQEX-HU-0600-0300-SV-A098-2-01500-04800-DS0-NA", AirThrow = "intake", Motor = "A098", MotorText = "A098", Mode = "2", Damper = "NA", DS = "DS0", Material = "SV", B = 600, H = 300, AirFlow = 3000, PressureLoss = 100, SoundLevel = 40 };
                // Reusing s with only dPoint replaced checks that the description is built from
                // the current row, 600 x 300, and that nothing from the 400 x 200 export carries
                // over.
                Assert.Contains("Ancho B 600 mm | Alto H 300 mm", (string)Export(s.CreateExport(s.dPoint.Type)).Element("longDescription"));
            }
            finally
            {
                // Restored in finally so that a failed assertion still leaves later tests running
                // under the original culture.
                Thread.CurrentThread.CurrentCulture = culture;
            }
        }

        // The extract-air VAV regulator: its execution (H, or HU as the screen's models carry it)
        // comes from the code, and B x H follow it whatever its length.
        [Theory]
        [InlineData("H")]
        [InlineData("HU")]
        public void VAQS_row_exports_curves_of_its_own_size(string execution)
        {
            // The interpolated code is VAQS-H-0400-0200-... for H and VAQS-HU-0400-0200-... for
            // HU. The size segments sit one character further along in the second, yet both cases
            // expect the same limits and the same description.
            var s = new VAQSBimService { idioma = "EN", dPoint = new VAQSDataPointDTO { Type = $"VAQS-{execution}-0400-0200-SV-A068-2-00576-03456-DS0-NA", AirThrow = "intake", Motor = "A068", MotorText = "A068", Mode = "2", Damper = "NA", DS = "DS0", Material = "SV", B = 400, H = 200, AirFlow = 1500, PressureLoss = 100, SoundLevel = 40 } };
            var p = Export(s.CreateExport(s.dPoint.Type));
            // Exact text: 600 and 3000 for this 400 x 200 code.
            Assert.Equal("600;3000", (string)p.Element("ventilationData").Element("airflowMinMax"));
            var lw = Curve(p, "soundLevelCurveY");
            Assert.Equal(8, lw.Count);
            Assert.True(lw.Zip(lw.Skip(1), (a, b) => b > a).All(x => x));
            // idioma EN gives the English Width and Height, where the Spanish VQEX description
            // uses Ancho B and Alto H.
            Assert.Contains("Width 400 mm | Height 200 mm", (string)p.Element("longDescription"));
            Assert.False(string.IsNullOrEmpty((string)p.Element("cadGeometry")));
        }
    }
}
