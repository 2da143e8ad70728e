/*
 * Specializes IBimService for the _4DF DTOs over AirUnitsDTO and adds idioma and dPoint
 * properties.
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
    public interface I4DFBimService : IBimService<
        _4DFLimitDTO,
        _4DFCalculationDTO,
        AirUnitsDTO,
        _4DFDataArrayDTO,
        _4DFVariableGeoDTO,
        _4DFParameterDTO>
    {
        string idioma { get; set; }
        /// <summary>
        /// Declared with get and set, so any implementation must let callers both read and assign a
        /// _4DFDataPointDTO here, beyond what IBimService requires.
        /// </summary>
        _4DFDataPointDTO dPoint { get; set; }
    }
}
