/*
 * Declares the SARP diffuser's BIM service contract: IBimService closed over SARPCalculationDTO
 * and AirUnitsDTO, the SARQP limit, data-array and geometry-variable types, and XParameterDTO,
 * plus read-write members for the language text and the SARP data point.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
{
    /// <summary>
    /// SARP service; binds IBimService to the SARP types.
    /// </summary>
    public interface ISARPBimService : IBimService<
        SARQPLimitDTO,
        SARPCalculationDTO,
        AirUnitsDTO,
        SARQPDataArrayDTO,
        SARQPVariableGeoDTO,
        XParameterDTO>
    {
        string idioma { get; set; }
        SARPDataPointDTO dPoint { get; set; }
    }
}
