/*
 * Gives the SVAFF valve service its contract: the generic BIM operations with SVAFF limit,
 * calculation, data-array and geometry-variable types, the common AirUnitsDTO, its own
 * SVAFFParameterDTO, and a settable language string and SVAFF data point.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Valvulas
{
    /// <summary>
    /// SVAFF service; binds IBimService to the SVAFF types.
    /// </summary>
    public interface ISVAFFBimService : IBimService<
        SVAFFLimitDTO,
        SVAFFCalculationDTO,
        AirUnitsDTO,
        SVAFFDataArrayDTO,
        SVAFFVariableGeoDTO,
        SVAFFParameterDTO>
    {
        string idioma { get; set; }
        SVAFFDataPointDTO dPoint { get; set; }
    }
}
