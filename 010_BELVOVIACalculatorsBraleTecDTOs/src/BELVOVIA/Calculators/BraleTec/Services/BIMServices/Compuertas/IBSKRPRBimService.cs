/*
 * Binds IBimService to the BSKRPR limit, calculation, data-array and geometry DTOs over
 * AirUnitsDTO, and adds idioma and dPoint.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Compuertas
{
    /// <summary>
    /// The parameter argument is XParameterDTO rather than a BSKRPR-specific type, so parameter
    /// lookups return XParameterDTO instances.
    /// </summary>
    public interface IBSKRPRBimService : IBimService<
        BSKRPRLimitDTO,
        BSKRPRCalculationDTO,
        AirUnitsDTO,
        BSKRPRDataArrayDTO,
        BSKRPRVariableGeoDTO,
        XParameterDTO>
    {
        string idioma { get; set; }
        BSKRPRDataPointDTO dPoint { get; set; }
    }
}
