/*
 * Gives the SVAFS valve service its contract: the generic BIM operations with SVAFS limit,
 * calculation, data-array and geometry-variable types, the common AirUnitsDTO, its own
 * SVAFSParameterDTO, and a settable language string and SVAFS data point.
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
    /// SVAFS service; binds IBimService to the SVAFS types.
    /// </summary>
    public interface ISVAFSBimService : IBimService<
        SVAFSLimitDTO,
        SVAFSCalculationDTO,
        AirUnitsDTO,
        SVAFSDataArrayDTO,
        SVAFSVariableGeoDTO,
        SVAFSParameterDTO>
    {
        string idioma { get; set; }
        SVAFSDataPointDTO dPoint { get; set; }
    }
}
