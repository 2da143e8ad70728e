/*
 * Fixes the generic BIM service contract to the VQEX limit, calculation, data array and
 * geometry-variable types, with air units. Its parameter type is XParameterDTO, shared with
 * IVPEXBimService, and it adds settable language and VQEX data point properties.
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
    /// VQEX service; binds IBimService to the VQEX types.
    /// </summary>
    public interface IVQEXBimService : IBimService<
        VQEXLimitDTO,
        VQEXCalculationDTO,
        AirUnitsDTO,
        VQEXDataArrayDTO,
        VQEXVariableGeoDTO,
        XParameterDTO>
    {
        string idioma { get; set; }
        VQEXDataPointDTO dPoint { get; set; }
    }
}
