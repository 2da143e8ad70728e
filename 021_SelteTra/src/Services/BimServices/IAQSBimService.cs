/*
 * AQS BIM contract: the shared export operations fixed to the base DTOs, plus a settable idioma
 * string and an AQS data point.
 */
using SelteTra.DTOs.DataPointsDTOs;
using SelteTra.DTOs.UnitsDTOs;
using SelteTra.DTOs.VariablesGeoDTOs;

namespace SelteTra.Services.BimServices
{
    public interface IAQSBimService : IBimService<WaterUnitsDTO, AirUnitsDTO, VariableGeoDTO>
    {
        #region Propiedades

        string idioma { get; set; }
        AQSDataPointDTO dPoint { get; set; }

        #endregion



    }
}
