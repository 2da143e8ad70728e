/*
 * CSL BIM contract: the shared export operations fixed to the base DTOs, plus a settable idioma
 * string and a CSL data point.
 */
using SelteTra.DTOs.DataPointsDTOs;
using SelteTra.DTOs.UnitsDTOs;
using SelteTra.DTOs.VariablesGeoDTOs;


namespace SelteTra.Services.BimServices
{
    public interface ICSLBimService : IBimService<WaterUnitsDTO, AirUnitsDTO, VariableGeoDTO>
    {
        #region Propiedades

        string idioma { get; set; }
        CSLDataPointDTO dPoint { get; set; }

        #endregion



    }
}
