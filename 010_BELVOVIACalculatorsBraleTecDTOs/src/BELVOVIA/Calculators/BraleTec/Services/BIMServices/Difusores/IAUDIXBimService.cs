/*
 * Fixes IBimService to the AUDIX limit, calculation, data-array, geometry and parameter DTOs with
 * AirUnitsDTO units.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
{
    /// <summary>
    /// Each type argument must meet IBimService's constraints: derive from its base DTO and have a
    /// public parameterless constructor, AUDIXDataArrayDTO from DataArrayDTO&lt;AirUnitsDTO&gt;.
    /// </summary>
    public interface IAUDIXBimService : IBimService<
        AUDIXLimitDTO,
        AUDIXCalculationDTO,
        AirUnitsDTO,
        AUDIXDataArrayDTO,
        AUDIXVariableGeoDTO,
        AUDIXParameterDTO>
    { string idioma { get; set; }
        AUDIXDataPointDTO dPoint { get; set; }}
}
