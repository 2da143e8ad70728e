/*
 * Turns a DBB data point into a serialized BIM export. Setting dPoint loads the parameter row and
 * geometry lines for its code. CreateExport then keeps the limits whose TYP equals the code's
 * first 14 characters and passes them through CreateCalculators to CreateOutComes, which runs one
 * DBB calculator per calculation. The whole export is then serialized to a UTF-8 XML string.
 * dPoint must be set before CreateExport, which reads the data point's values, its geometry lines
 * and its parameter row. CreateOutComes fills the shared _longDescription with the first
 * calculator text it finds, and the export then reads it.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Serialization;
using ZenlaTo.Difusores;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
{
    /// <summary>
    /// Builds the BIM export of a DBB air diffuser from the calculated row in dPoint: its air flow,
    /// pressure loss and sound level, the DBB calculator's curves over the model's limits, the
    /// geometry variables of its parameter row and its geometry.
    /// </summary>
    public class DBBBimService : BimService<DBBLimitDTO, DBBCalculationDTO, AirUnitsDTO, DBBDataArrayDTO, DBBlimitsDTO, VariableGeoDTO, DBBParameterDTO, DBBParametersDTO>, IDBBBimService
    {
        #region Campos
        /// <summary>
        /// Passed as Idioma to every calculator that CreateOutComes creates.
        /// </summary>
        private string _idioma;
        private DBBDataPointDTO _dPoint;
        private string _newCode;
        private DBBParameterDTO _Parameter;
        /// <summary>
        /// Holds only the calculator of the last calculation handled; each calculation gets a new
        /// one.
        /// </summary>
        private IDBB _DBB;
        #endregion

        #region Propiedades
        public string idioma
        {
            get { return _idioma; }
            set { _idioma = value; }
        }
        /// <summary>
        /// Setting the data point loads the parameter row and the geometry of its code.
        /// </summary>
        public DBBDataPointDTO dPoint
        {
            get { return _dPoint; }
            set
            {
                _dPoint = value;
                // Cleared so the long description comes from this data point's calculators and not
                // from a previous export.
                _longDescription = null;
                _newCode = _dPoint.Type;
                // ChargeParameters runs on every set, before ParameterOf picks this code's row
                // from _Parameters.
                ChargeParameters(_RutaPARAMETERS + @"Difusores.DBBParameters.xml");
                _Parameter = DataPointCurves.ParameterOf(_Parameters, _newCode);
                _GEOLines = _GEOService.loadGEO(GEOFileName(_newCode));
            }
        }
        #endregion

        #region Constructor
        public DBBBimService() : base(@"BELVOVIA.Calculators.BraleTec.Repository.LIMITS.Difusores.DBBLimits.xml")
        {
        }
        #endregion

        #region Métodos
        /// <summary>
        /// The code is not used here, so every DBB code gets the same geometry file.
        /// </summary>
        public override string GEOFileName(string nwCod)
        {
            return _RutaGEO + @"Difusores.DBB.vdi";
        }

        /// <summary>
        /// One setting, "100", with the pressure loss and sound level that the DBB calculator gives at
        /// each air flow for the code's execution and the row's size, sides, damper and ceiling.
        /// </summary>
        public override DBBDataArrayDTO CreateOutComes(IEnumerable<DBBCalculationDTO> Calculations)
        {
            // airflowMinMax is "min;max" of the calculations' flows, formatted with the current
            // culture; flows 50, 120 and 400 give "50;400". Min, Max and the loop below each
            // enumerate Calculations separately.
            var dataArray = new DBBDataArrayDTO
            {
                airTerminalFunction = _dPoint.AirThrow,
                units = new AirUnitsDTO(),
                airflowMinMax = $"{Calculations.Min(cal => cal.AirFlow)};{Calculations.Max(cal => cal.AirFlow)}",
                Settings = new[]
                {
                    new DBBSettingDTO { name = "100", OutComes = new List<DBBOutcomeDTO>() }
                }
            };
            foreach (var item in Calculations)
            {
                // A new instance per calculation, so no instance state from the previous air flow
                // is reused.
                _DBB = new clsDBB();
                _DBB.Idioma = _idioma;
                _DBB.TIPO = item.Model;
                // Air is fixed to "Z", the row's H is passed as B, and Lx and Bx are zero.
                _DBB.Aire = "Z";
                _DBB.Cara = _dPoint.Sides;
                _DBB.L = _dPoint.L;
                _DBB.Lx = 0;
                _DBB.B = _dPoint.H;
                _DBB.Bx = 0;
                _DBB.Compuerta = _dPoint.OpenDamper;
                _DBB.Techo = _dPoint.CeilingInfluence;
                _DBB.VZU = item.AirFlow;
                // Output values are zeroed before misModelos runs; the outcomes below take APT and
                // LWA from getDifusores after it.
                _DBB.LWA = 0;
                _DBB.APT = 0;
                _DBB.X = 0;
                _DBB.Y = 0;
                _DBB.Vmax = 0;
                _DBB.Vmaxs = 0;
                _DBB.Vmaxm = 0;
                _DBB.Atok = 0;
                _DBB.Xkr = 0;
                _DBB.I = 0;
                _DBB.Tv = 0;
                _DBB.NuevoCodigo = _newCode;
                _DBB.misModelos();
                // Each diffuser returned adds one outcome at this air flow, so an air flow with no
                // diffusers adds none.
                foreach (var diffuser in _DBB.getDifusores)
                {
                    // The first non-empty text becomes the long description; later texts are
                    // ignored.
                    if (string.IsNullOrEmpty(_longDescription))
                    {
                        _longDescription = diffuser.TEXTO;
                    }
                    dataArray.Settings[0].OutComes.Add(new DBBOutcomeDTO
                    {
                        Type = item.Type,
                        AirFlow = item.AirFlow,
                        PressureLoss = diffuser.APT,
                        SoundLevel = diffuser.LWA
                    });
                }
            }
            return dataArray;
        }

        /// <summary>
        /// The limits are those of the code's execution, sides and length (TYP "DBB-A-Z1-00600"). Any
        /// failure, such as a code without limits or parameters, is reported as a "BIM" exception.
        /// </summary>
        public override string CreateExport(string nwCod)
        {
            string output;
            try
            {
                // Initializer members run in order, so dataArray is built, filling
                // _longDescription, before longDescription reads it. Substring(0, 14) throws on
                // codes shorter than 14 characters, and a limit is used only if its TYP equals
                // those characters exactly.
                var export = new DBBExportDTO
                {
                    orderCode = nwCod,
                    attributes = new List<DBBAttributeDTO>
                    {
                        new DBBAttributeDTO { name = "airFlow", value = _dPoint.AirFlow.ToString(), unit = "15001" },
                        new DBBAttributeDTO { name = "pressureDiff", value = _dPoint.PressureLoss.ToString(), unit = "19001" },
                        new DBBAttributeDTO { name = "soundLevel", value = _dPoint.SoundLevel.ToString(), unit = "25002" }
                    },
                    lineasBIM = _GEOLines,
                    dataArray = CreateOutComes(CreateCalculators(GetBySpecLimit(x => x.Type == nwCod.Substring(0, 14)))),
                    longDescription = _longDescription,
                    cadGeometryVariables = DataPointCurves.Variables(_Parameter, (name, value) => new DBBVariableGeoDTO { name = name, value = value })
                };

                // Without the flag, componentType keeps its default.
                if (withBIMTrimble)
                    export.componentType = "airOutlet";

                using (var MS = new MemoryStream())
                {
                    // Disposing the writer flushes it into MS before ToArray. Encoding.UTF8 writes
                    // a byte order mark, so the returned string starts with U+FEFF.
                    using (var sw = new StreamWriter(MS, Encoding.UTF8))
                    {
                        new XmlSerializer(typeof(DBBExportDTO)).Serialize(sw, export);
                    }
                    output = Encoding.UTF8.GetString(MS.ToArray());
                }
            }
            catch (Exception)
            {
                // Callers see only the message "BIM"; the original exception is not kept as the
                // inner exception.
                throw new Exception("BIM");
            }
            return output;
        }
        #endregion
    }
}
