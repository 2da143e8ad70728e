/*
 * Generic BIM contract whose type parameters must derive from the water-unit, air-unit and
 * geometry-variable DTOs and have parameterless constructors.
 */
using SelteTra.DTOs.UnitsDTOs;
using SelteTra.DTOs.VariablesGeoDTOs;

namespace SelteTra.Services.BimServices
{
    public interface IBimService<U, V, Y>
        where U : WaterUnitsDTO, new()
        where V : AirUnitsDTO, new()
        where Y : VariableGeoDTO, new()
    {
        bool HasGEOLines();
        string GEOFileName(string nwCod);
        /// <summary>
        /// Shares the nwCod argument with GEOFileName and returns the export as a string.
        /// </summary>
        string CreateExport(string nwCod);
    }
}
