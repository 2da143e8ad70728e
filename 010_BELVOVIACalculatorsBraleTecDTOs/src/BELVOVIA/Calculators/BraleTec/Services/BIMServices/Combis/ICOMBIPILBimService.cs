/*
 * Specializes IBimService for the COMBIPIL DTOs over AirUnitsDTO, with settable idioma and
 * COMBIPIL data-point members.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Combis
{
    /// <summary>
    /// The geometry argument is the shared VariableGeoDTO base, not a COMBIPIL type;
    /// COMBIPILDataArrayDTO must derive from DataArrayDTO&lt;AirUnitsDTO&gt; to fit the units
    /// argument.
    /// </summary>
    public interface ICOMBIPILBimService : IBimService<
        COMBIPILLimitDTO,
        COMBIPILCalculationDTO,
        AirUnitsDTO,
        COMBIPILDataArrayDTO,
        VariableGeoDTO,
        COMBIPILParameterDTO>
    { string idioma { get; set; }
        COMBIPILDataPointDTO dPoint { get; set; }}
}
