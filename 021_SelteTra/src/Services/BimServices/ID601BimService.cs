/*
 * D601 BIM contract: the shared export operations fixed to the base DTOs, plus a settable idioma
 * string and a D601 data point.
 */
using SelteTra.DTOs.DataPointsDTOs;
using SelteTra.DTOs.UnitsDTOs;
using SelteTra.DTOs.VariablesGeoDTOs;

namespace SelteTra.Services.BimServices
{
    public interface ID601BimService : IBimService<WaterUnitsDTO, AirUnitsDTO, VariableGeoDTO>
    {
        #region Propiedades

        string idioma { get; set; }
        D601DataPointDTO dPoint { get; set; }

        #endregion



    }
}
