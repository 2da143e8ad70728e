/*
 * Specializes IBimService for the BDA DTOs over AirUnitsDTO, adding settable idioma and a BDA data
 * point.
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
    /// Parameters use the XParameterDTO type rather than a BDA-specific one, so GetOneParameters
    /// and related lookups return XParameterDTO.
    /// </summary>
    public interface IBDABimService : IBimService<
        BDALimitDTO,
        BDACalculationDTO,
        AirUnitsDTO,
        BDADataArrayDTO,
        BDAVariableGeoDTO,
        XParameterDTO>
    { string idioma { get; set; }
        BDADataPointDTO dPoint { get; set; } }
}
