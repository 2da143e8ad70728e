/*
 * Builds the BIM export for VRAQ air-flow regulators as an XML string. Setting dPoint stores the
 * data point, loads its geometry lines and looks up its parameter row. CreateExport then reads
 * limit rows that match the order code and spreads each one into eight air-flow steps. It sends
 * each step through a new ClsVRAQ engine and gathers the engine's pressure loss and sound level
 * into one setting. The whole export is then serialized with XmlSerializer. Because dPoint fills
 * _GEOLines, _Parameter and the description state, it must be set before CreateExport.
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
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
{
    public interface IVRAQBimService : IBimService<VRAQLimitDTO, VRAQCalculationDTO, AirUnitsDTO, VRAQDataArrayDTO, VRAQVariableGeoDTO, VRAQParameterDTO> { }

    public class VRAQBimService : BimService<VRAQLimitDTO, VRAQCalculationDTO, AirUnitsDTO, VRAQDataArrayDTO, VRAQlimitsDTO, VRAQVariableGeoDTO, VRAQParameterDTO, VRAQParametersDTO>, IVRAQBimService
    {
        /// <summary>
        /// CreateOutComes replaces this engine with a new instance for every calculation, so it
        /// only ever holds the most recent engine.
        /// </summary>
        private IVRAQ _SLdlVRAQ;
        private string _idioma;
        private VRAQDataPointDTO _dPoint;
        private string _newCode;
        private VRAQParameterDTO _Parameter;

        /// <summary>
        /// The language goes to the current engine here, and CreateOutComes also copies _idioma
        /// into each new engine it builds.
        /// </summary>
        public string idioma { get => _idioma; set { _idioma = value; _SLdlVRAQ.Idioma = value; } }
        /// <summary>
        /// Every state that CreateExport depends on is set up here, so a new data point refreshes
        /// all of it at once.
        /// </summary>
        public VRAQDataPointDTO dPoint { get => _dPoint;
            set {
                _dPoint = value;
                // Clearing this lets the next CreateOutComes take its long description from the
                // new data point's engine texts instead of keeping the previous one.
                _longDescription = null;
                _newCode = _dPoint.Type;
                ChargeParameters(_RutaPARAMETERS + "Reguladores.VRAQParameters.xml");
                // Substring(8, 9) takes nine characters starting at index 8, so the type code must
                // have at least 17 characters or an ArgumentOutOfRangeException is thrown.
                _Parameter = GetOneParameters(x => x.Type.Contains(_newCode.Substring(0, 5) + _newCode.Substring(8, 9)));
                _GEOLines =  _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        public VRAQBimService(): base("BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Reguladores.VRAQLimits.xml")
        {
            _SLdlVRAQ = new ClsVRAQ();
        }

        public override string GEOFileName(string nwCod)
        {
            // With the code "A-B-C-D-E-F-G-H-I-J-K", only segments 0 and 9 are kept, which gives
            // "A-x-x-x-x-x-x-x-x-J-x". The code needs at least ten dash-separated parts.
            string[] var_part = nwCod.Split('-');
            string new_part = string.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}", var_part[0], "x", "x", "x", "x", "x", "x", "x", "x", var_part[9], "x");
            return string.Format(_RutaGEO + "Reguladores.VRAQ.{0}.vdi", new_part);
        }

        public override IEnumerable<VRAQCalculationDTO> CreateCalculators(VRAQLimitDTO Limit)
        {
            // double.Parse uses the current culture, so the decimal separator in the limit strings
            // must match it.
            double Min = double.Parse(Limit.Min);
            double Max = double.Parse(Limit.Max);

            List<VRAQCalculationDTO> _list = new List<VRAQCalculationDTO>();
            // This makes eight evenly spaced points with both ends included. With Min 100 and Max
            // 800 the step is 100, giving 100, 200, …, 800. Math.Round rounds half to even, and
            // when Min equals Max all eight values are the same.
            for (int i = 0; i <= 7; i++)
            {
                _list.Add(new VRAQCalculationDTO { Type = Limit.Type, AirFlow = (int)Math.Round(Min + (Max - Min) / 7 * i, 0) });
            }
            return _list;
        }

        /// <summary>
        /// Each limit adds its own eight steps in input order. An empty Limits gives an empty list,
        /// and CreateOutComes cannot take an empty list.
        /// </summary>
        public override IEnumerable<VRAQCalculationDTO> CreateCalculators(IEnumerable<VRAQLimitDTO> Limits)
        {
            List<VRAQCalculationDTO> _list = new List<VRAQCalculationDTO>();

            foreach (var item in Limits)
            {
                double Min = double.Parse(item.Min);
                double Max = double.Parse(item.Max);

                for (int i = 0; i <= 7; i++)
                {
                    _list.Add(new VRAQCalculationDTO { Type = item.Type, AirFlow = (int)Math.Round(Min + (Max - Min) / 7 * i, 0) });
                }
            }
            return _list;
        }

        public override VRAQDataArrayDTO CreateOutComes(IEnumerable<VRAQCalculationDTO> Calculations)
        {
            // Enumerable.Min and Max throw InvalidOperationException on an empty Calculations.
            // airflowMinMax is written as "min;max".
            var nwDA = new VRAQDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = (new List<VRAQSettingDTO>{ new VRAQSettingDTO
                {
                    name = "100",
                    OutComes = new List<VRAQOutcomeDTO>()
                    
                }
                }).ToArray()
                
            };

            foreach (var cal in Calculations)
            {
                
                // A new engine is built for each step. Its fixed inputs are the model, the
                // execution and zeroed secondary flows, and the air flow comes from the step.
                _SLdlVRAQ = new ClsVRAQ
                {
                    Idioma = _idioma,
                    Modelo = "VRAQ",
                    Ejecucion = "HU",
                    Motor = dPoint.Motor,
                    MotorTexto = dPoint.MotorText,
                    Modo = dPoint.Mode,
                    Compuerta = dPoint.Damper,
                    DS = dPoint.DS,
                    Material = dPoint.Material,
                    ZSQ = "",
                    VZU = cal.AirFlow,
                    VS = 0,
                    VZUbis = 0,
                    VSbis = 0,
                    AP = dPoint.PressureLoss,
                    Base = int.Parse(cal.B),
                    Altura = int.Parse(cal.H),
                    BaseX = 0,
                    AlturaX = 0,
                    LwaST = 100,
                    LwaAB = 100,
                    limitesVS = new[] { 1, 13 }
                };
                _SLdlVRAQ.Iniciame();
                _SLdlVRAQ.llenaModelos(); 
                foreach (objVRAQ item in _SLdlVRAQ.GetVRAQ)
                {
                    // Only the first non-empty TEXTO is kept. Once _longDescription is set, later
                    // models and later exports for the same data point reuse it.
                    if(String.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = item.TEXTO;
                    }
                    // The engine returns one outcome for each model. All outcomes go into the
                    // single setting named "100".
                    nwDA.Settings[0].OutComes.Add(new VRAQOutcomeDTO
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
                VRAQExportDTO export = new VRAQExportDTO();
                // The Variabel flag picks between the variable and constant regulator type and its
                // short description.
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
                export.orderCode = nwCod;
                export.attributes = (new List<VRAQAttributeDTO>
                {
                    new VRAQAttributeDTO { name = "airFlow", value = dPoint.AirFlow.ToString(), unit = "15001" },
                    new VRAQAttributeDTO { name = "pressureDiff", value = dPoint.PressureLoss.ToString(), unit = "19001"},
                    new VRAQAttributeDTO { name = "soundLevel", value = dPoint.SoundLevel.ToString(), unit = "25002" }
                }).ToList();
                export.lineasBIM = _GEOLines;
                // The limit filter joins the first four characters with ten characters starting at
                // index 7. This runs before longDescription is read on the next line, because
                // CreateOutComes is what fills _longDescription.
                export.dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type.Contains(nwCod.Substring(0, 4) + nwCod.Substring(7, 10)))));
                
                export.longDescription = _longDescription;
                if (withBIMTrimble)
                {
                    export.componentType = "throttle";
                }
                // The geometry values come from the parameter row chosen when dPoint was set.
                export.cadGeometryVariables = (new List<VRAQVariableGeoDTO>
                {
                    new VRAQVariableGeoDTO { name = "L", value = _Parameter.L.ToString() },
                    new VRAQVariableGeoDTO { name = "B", value = _Parameter.B.ToString() },
                    new VRAQVariableGeoDTO { name = "H", value = _Parameter.H.ToString() }
                }).ToList();

                using (var ms = new MemoryStream())
                {
                    using (var sw = new StreamWriter(ms, Encoding.UTF8))
                    {
                        var xs = new System.Xml.Serialization.XmlSerializer(typeof(VRAQExportDTO));
                        xs.Serialize(sw, export);
                        // The stream is rewound before reading, but ToArray returns the whole
                        // buffer whatever the position is.
                        ms.Position = 0;
                        return System.Text.Encoding.UTF8.GetString(ms.ToArray());
                    }
                }
            }
            catch (Exception ex)
            {
                // Every failure in building or serializing the export is rethrown as a plain
                // Exception with the message "BIM", and the original exception is not attached.
                throw new Exception("BIM");
            }
        }
    }
}
