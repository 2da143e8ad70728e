/*
 * Generic contract the product BIM service interfaces extend: checks, counts and lookups over
 * limits and parameters, geometry-line checks, and a calculation path whose types chain limits
 * into calculation DTOs and then one data-array result; GEOFileName and CreateExport each take an
 * nwCod string.
 */
using System;
using System.Collections.Generic;
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices
{
    /// <summary>
    /// Every type argument must derive from its base DTO and have a public parameterless
    /// constructor, and W must be a DataArrayDTO over the same units type V.
    /// </summary>
    public interface IBimService<
        T, // LimitDTO
        U, // CalculationDTO
        V, // UnitsDTO
        W, // DataArrayDTO
        Y, // VariableGeoDTO
        O> // ParameterDTO
        where T : LimitDTO, new()
        where U : CalculationDTO, new()
        where V : UnitsDTO, new()
        where W : DataArrayDTO<V>, new()
        where Y : VariableGeoDTO, new()
        where O: ParameterDTO, new()
    {
        #region <<Geometrias>>
        bool HasGEOLines();
        string GEOFileName(string nwCod);
        #endregion

        #region <<Limites>>
        bool HasLimits();
        int LimitCount();
        T GetOneLimit(Func<T, bool> filter);
        IEnumerable<T> GetBySpecLimit(Func<T, bool> filter);
        T GetByIndexLimit(int Index);
        #endregion

        #region <<Parámetros>>
        bool HasParameters();
        int ParametersCount();
        O GetOneParameters(Func<O, bool> filter);
        IEnumerable<O> GetBySpecParameters(Func<O, bool> filter);
        O GetByIndexParameters(int Index);
        #endregion

        #region <<Calculo>>
        IEnumerable<U> CreateCalculators(T limit);
        IEnumerable<U> CreateCalculators(IEnumerable<T> limits);
        /// <summary>
        /// Accepts what either CreateCalculators overload returns, so the typed order is limits,
        /// then CreateCalculators, then CreateOutComes.
        /// </summary>
        W CreateOutComes(IEnumerable<U> Calculations);
        string CreateExport(string nwCod);
        #endregion
    }
}
