/*
 * Declares the QA diffuser's BIM service contract: IBimService closed over the QA limit,
 * calculation, data-array, geometry-variable and parameter types and the shared AirUnitsDTO, plus
 * read-write members for the language text and the QA data point.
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
    /// QA service; binds IBimService to the QA types.
    /// </summary>
    public interface IQABimService : IBimService<
        QALimitDTO,
        QACalculationDTO,
        AirUnitsDTO,
        QADataArrayDTO,
        QAVariableGeoDTO,
        QAParameterDTO>
    {
        string idioma { get; set; }
        QADataPointDTO dPoint { get; set; }
    }
}
