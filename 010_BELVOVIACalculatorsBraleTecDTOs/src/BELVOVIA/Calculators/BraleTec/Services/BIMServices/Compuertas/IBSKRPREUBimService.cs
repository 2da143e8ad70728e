/*
 * Specializes IBimService for the BSKRPREU DTO family with AirUnitsDTO units, adding settable
 * idioma and a BSKRPREU data point.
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
    /// Parameters are typed as XParameterDTO, the same argument IBSKRPRBimService uses, while every
    /// other argument is BSKRPREU-specific or AirUnitsDTO.
    /// </summary>
    public interface IBSKRPREUBimService : IBimService<
        BSKRPREULimitDTO,
        BSKRPREUCalculationDTO,
        AirUnitsDTO,
        BSKRPREUDataArrayDTO,
        BSKRPREUVariableGeoDTO,
        XParameterDTO>
    {
        string idioma { get; set; }
        BSKRPREUDataPointDTO dPoint { get; set; }
    }
}
