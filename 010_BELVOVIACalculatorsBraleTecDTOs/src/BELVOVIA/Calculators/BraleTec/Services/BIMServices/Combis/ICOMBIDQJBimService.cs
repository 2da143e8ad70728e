/*
 * Specializes IBimService for the COMBIDQJ DTOs, adding settable idioma and a COMBIDQJ data point.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices.Combis
{
    /// <summary>
    /// Uses the VariableGeoDTO base itself as the geometry type rather than a COMBIDQJ-specific
    /// one, while limits, calculations, data arrays and parameters stay COMBIDQJ-specific.
    /// </summary>
    public interface ICOMBIDQJBimService : IBimService<
        COMBIDQJLimitDTO,
        COMBIDQJCalculationDTO,
        AirUnitsDTO,
        COMBIDQJDataArrayDTO,
        VariableGeoDTO,
        COMBIDQJParameterDTO>
    { string idioma { get; set; }
        COMBIDQJDataPointDTO dPoint { get; set; } }
}
