/*
 * Fixes the generic BIM service contract to the VPEX limit, calculation, data array and
 * geometry-variable types, with air units. Its parameter type is XParameterDTO, the one
 * IVQEXBimService also uses, and it adds settable language and VPEX data point properties.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
{
    /// <summary>
    /// VPEX service; binds IBimService to the VPEX types.
    /// </summary>
    public interface IVPEXBimService : IBimService<
        VPEXLimitDTO,
        VPEXCalculationDTO,
        AirUnitsDTO,
        VPEXDataArrayDTO,
        VPEXVariableGeoDTO,
        XParameterDTO>
    {
        string idioma { get; set; }
        VPEXDataPointDTO dPoint { get; set; }
    }
}
