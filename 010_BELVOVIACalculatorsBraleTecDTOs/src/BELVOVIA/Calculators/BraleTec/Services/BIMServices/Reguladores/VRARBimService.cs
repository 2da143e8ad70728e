/*
 * Builds the BIM export for VRAR air-flow regulators as an XML string, following the same flow as
 * the VRAQ service. Setting dPoint loads the geometry lines for a normalized file name and picks a
 * parameter row using the first eight characters of the type. CreateExport spreads each matching
 * limit into eight air-flow steps and runs each step through a new ClsVRAR engine. It collects
 * pressure loss and sound level into one setting and adds nominal-width and diameter geometry
 * variables. dPoint must be set before CreateExport, since it fills _GEOLines, _Parameter and
 * resets the long description.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using System;
using System.Collections.Generic;
using System.Linq;
using ZenvaLio.Reguladores;
using System.IO;
using System.Text;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
{
    public interface IVRARBimService : IBimService<VRARLimitDTO, VRARCalculationDTO, AirUnitsDTO, VRARDataArrayDTO, VRARVariableGeoDTO, VRARParameterDTO> { }

    public class VRARBimService : BimService<VRARLimitDTO, VRARCalculationDTO, AirUnitsDTO, VRARDataArrayDTO, VRARlimitsDTO, VRARVariableGeoDTO, VRARParameterDTO, VRARParametersDTO>, IVRARBimService
    {
        /// <summary>
        /// Each calculation in CreateOutComes overwrites this field with a new engine.
        /// </summary>
        private IVRAR _SLdlVRAR;
        private string _idioma;
        private VRARDataPointDTO _dPoint;
        private string _newCode;
        private VRARParameterDTO _Parameter;

        /// <summary>
        /// The language is copied into every engine that CreateOutComes creates later, and is also
        /// pushed to the current engine here.
        /// </summary>
        public string idioma { get => _idioma; set { _idioma = value; _SLdlVRAR.Idioma = value; } }
        public VRARDataPointDTO dPoint { get => _dPoint;
            set {
                _dPoint = value;
                // The reset lets the next outcome run take its description from this data point's
                // engine texts.
                _longDescription = null;
                _newCode = _dPoint.Type;
                // Geometry is loaded before the parameter file here. Both depend only on the type
                // code.
                _GEOLines =  _GEOService.loadGEO(GEOFileName(_newCode));
                ChargeParameters(_RutaPARAMETERS + "Reguladores.VRARParameters.xml");
                // The type code must have at least eight characters for Substring(0, 8).
                _Parameter = GetOneParameters(x => x.Type.Contains(_newCode.Substring(0, 8)));
            }
        }

        public VRARBimService() : base("BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Reguladores.VRARLimits.xml")
        {
            _SLdlVRAR = new ClsVRAR();
        }

        public override string GEOFileName(string nwCod)
        {
            string[] var_part = nwCod.Split('-');
            // Segment 7 has its trailing digit collapsed, so FF1 and FF2 share the file "FFx" and
            // MF1 and MF2 share "MFx". Any other value is passed through unchanged.
            var mf = var_part[7];
            switch(mf)
            {
                case "FF1":
                case "FF2":
                    mf = "FFx";
                    break;
                case "MF1":
                case "MF2":
                    mf = "MFx";
                    break;
            }
            // With "A-B-C-D-E-F-G-FF2-I-J" the result is "A-x-x-A0xx-x-x-x-FFx-I-x". Segment 3 is
            // fixed, and the code needs at least nine parts.
            string new_part = string.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}", var_part[0], "x", "x", "A0xx", "x", "x", "x", mf, var_part[8], "x");
            return string.Format(_RutaGEO + "Reguladores.VRAR.{0}.vdi", new_part);
        }

        public override IEnumerable<VRARCalculationDTO> CreateCalculators(VRARLimitDTO Limit)
        {
            double Min = double.Parse(Limit.Min);
            double Max = double.Parse(Limit.Max);

            List<VRARCalculationDTO> _list = new List<VRARCalculationDTO>();
            // Eight rounded points from Min to Max with both ends included. With Min 0 and Max 700
            // this gives 0, 100, …, 700.
            for (int i = 0; i <= 7; i++)
            {
                _list.Add(new VRARCalculationDTO { Type = Limit.Type, AirFlow = (int)Math.Round(Min + (Max - Min) / 7 * i, 0) });
            }
            return _list;
        }

        /// <summary>
        /// The steps of all limits are concatenated in input order. An empty input returns an empty
        /// list.
        /// </summary>
        public override IEnumerable<VRARCalculationDTO> CreateCalculators(IEnumerable<VRARLimitDTO> Limits)
        {
            List<VRARCalculationDTO> _list = new List<VRARCalculationDTO>();

            foreach (var item in Limits)
            {
                double Min = double.Parse(item.Min);
                double Max = double.Parse(item.Max);

                for (int i = 0; i <= 7; i++)
                {
                    _list.Add(new VRARCalculationDTO { Type = item.Type, AirFlow = (int)Math.Round(Min + (Max - Min) / 7 * i, 0) });
                }
            }
            return _list;
        }

        public override VRARDataArrayDTO CreateOutComes(IEnumerable<VRARCalculationDTO> Calculations)
        {
            // Min and Max throw InvalidOperationException when Calculations is empty. The result
            // is written as "min;max".
            var nwDA = new VRARDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = (new List<VRARSettingDTO> { new VRARSettingDTO
                {



                    name = "100",
                    OutComes = new List<VRAROutcomeDTO>()

                }
                }).ToArray()
            };

            foreach (var cal in Calculations)
            {
                // The engine takes its nominal width from the calculation's NW string through
                // int.Parse and its duct connection from the data point. Secondary flows are zero.
                _SLdlVRAR = new ClsVRAR
                {
                    Idioma = _idioma,
                    Modelo = "VRAR",
                    NW = int.Parse(cal.NW),
                    Motor = dPoint.Motor,
                    MotorTexto = dPoint.MotorText,
                    Modo = dPoint.Mode,
                    Conexion = dPoint.Ductconnection,
                    Compuerta = dPoint.Damper,
                    DS = dPoint.DS,
                    Material = dPoint.Material,
                    VZU = cal.AirFlow,
                    VZUbis = 0,
                    VS = 0,
                    VSbis = 0,
                    AP = dPoint.PressureLoss,
                    NWX = 0,
                    LwaST = 100,
                    LwaAB = 100,
                    limitesVS = new[] { 1, 13 }
                };
                _SLdlVRAR.Iniciame();
                _SLdlVRAR.llenaModelos();
                foreach (objVRAR item in _SLdlVRAR.GetVRAR)
                {
                    // The long description comes from the first engine text that is not empty and
                    // is kept until dPoint is set again.
                    if (String.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = item.TEXTO;
                    }
                    // Each engine model becomes one outcome, tagged with the step's type and air
                    // flow.
                    nwDA.Settings[0].OutComes.Add(new VRAROutcomeDTO
                    {

                        Type = cal.Type,

                        AirFlow = cal.AirFlow,
                        PressureLoss = item.AP,
                        SoundLevel = item.LWAst
                    });
                }
            }

            return nwDA;
        }

        public override string CreateExport(string nwCod)
        {
            try
            {
                VRARExportDTO export = new VRARExportDTO();
                export.orderCode = nwCod;
                // Variabel chooses the variable or constant regulator type code and its
                // description.
                if (_dPoint.Variabel)
                {
                    export.typeVentilation = "L_VSRV";
                    export.shortDescription = "Volumenstromregler variabel";
                }
                else
                {
                    export.typeVentilation = "L_VSRK";
                    export.shortDescription = "Volumenstromregler konstant";
                }
                export.attributes = (new List<VRARAttributeDTO>
                {
                    new VRARAttributeDTO { name = "airFlow", value = dPoint.AirFlow.ToString(), unit = "15001" },
                    new VRARAttributeDTO { name = "pressureDiff", value = dPoint.PressureLoss.ToString(), unit = "19001"},
                    new VRARAttributeDTO { name = "soundLevel", value = dPoint.SoundLevel.ToString(), unit = "25002" }
                }).ToList();
                export.lineasBIM = _GEOLines;
                // The limits are filtered by the first eight characters of the order code.
                // CreateOutComes runs here and sets _longDescription, which the next line then
                // copies.
                export.dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type.Contains(nwCod.Substring(0, 8)))));

                export.longDescription = _longDescription;
                if (withBIMTrimble)
                {
                    export.componentType = "throttle";
                }
                // Nominal width, length and both diameters come from the parameter row picked when
                // dPoint was set.
                export.cadGeometryVariables = (new List<VRARVariableGeoDTO>
                {
                    new VRARVariableGeoDTO { name = "NW", value = _Parameter.NW.ToString() },
                    new VRARVariableGeoDTO { name = "L", value = _Parameter.L.ToString() },
                    new VRARVariableGeoDTO { name = "d1", value = _Parameter.d1.ToString() },
                    new VRARVariableGeoDTO { name = "d2", value = _Parameter.d2.ToString() }
                }).ToList();

                using (var ms = new MemoryStream())
                {
                    using (var sw = new StreamWriter(ms, Encoding.UTF8))
                    {
                        // The export is serialized as UTF-8 XML into memory and returned as a
                        // string.
                        var xs = new System.Xml.Serialization.XmlSerializer(typeof(VRARExportDTO));
                        xs.Serialize(sw, export);
                        ms.Position = 0;
                        return System.Text.Encoding.UTF8.GetString(ms.ToArray());
                    }
                }
            }
            catch (Exception ex)
            {
                // Any exception is swapped for one with only the message "BIM", and the original
                // is not kept as the inner exception.
                throw new Exception("BIM");
            }
        }
    }
}
