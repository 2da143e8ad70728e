/*
 * Fixes IBimService's type arguments to the DBB DTOs and AirUnitsDTO, and adds settable idioma and
 * dPoint members.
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
    /// Takes the VariableGeoDTO base itself as the geometry argument rather than a DBB-specific
    /// subclass; every other argument is DBB-specific or AirUnitsDTO.
    /// </summary>
    public interface IDBBBimService : IBimService<
        DBBLimitDTO,
        DBBCalculationDTO,
        AirUnitsDTO,
        DBBDataArrayDTO,
        VariableGeoDTO,
        DBBParameterDTO>
    {
        string idioma { get; set; }
        DBBDataPointDTO dPoint { get; set; }
    }
}
