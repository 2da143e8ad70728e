/*
 * Fixes the generic BIM service contract to the PIANO limit, calculation, data array,
 * geometry-variable and parameter types, with air units. It adds settable properties for the
 * language and for the PIANO data point that an implementing service works from.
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
    /// PIANO service; binds IBimService to the PIANO types.
    /// </summary>
    public interface IPIANOBimService : IBimService<
        PIANOLimitDTO,
        PIANOCalculationDTO,
        AirUnitsDTO,
        PIANODataArrayDTO,
        PIANOVariableGeoDTO,
        PIANOParameterDTO>
    {
        string idioma { get; set; }
        PIANODataPointDTO dPoint { get; set; }
    }
}
