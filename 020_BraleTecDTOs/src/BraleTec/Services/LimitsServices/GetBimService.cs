/*
 * Declares the service contracts that look up limits and parameters, turn limits into calculations
 * and collect the results. The generic IBimService fixes how its six DTO types relate: limits
 * chosen by predicate or index feed CreateCalculators, and the resulting calculations feed
 * CreateOutComes to produce a data array bound to the units type. Each product-specific interface
 * closes the generics with its own DTO set and adds a language string and a data point of its own
 * type. Every specific interface here uses AirUnitsDTO as the units type.
 */
using System;
using System.Collections.Generic;
using BraleTec.DTOs.CalculationsDTOs;
using BraleTec.DTOs.ParametersDTOs;
using BraleTec.DTOs.LimitsDTOs;
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.DataArraysDTOs;
using BraleTec.DTOs.VariablesGeoDTOs;
using BraleTec.DTOs.DataPointsDTOs;

namespace BraleTec.Services.LimitsServices
{
    /// <summary>
    /// The new() constraints require each plugged-in DTO type to have a public parameterless
    /// constructor. W must be a DataArrayDTO of exactly the units type V, which ties the outcome
    /// array to the same units as its calculations.
    /// </summary>
    public interface IBimService<T, U, V, W, Y, O> 
        where T : LimitDTO, new()
        where U : CalculationDTO, new()
        where V : UnitsDTO, new()
        where W : DataArrayDTO<V>, new()
        where Y : VariableGeoDTO, new()
        where O : ParameterDTO, new()

    {
        /// <summary>
        /// GEO availability is reported separately from limits, so a caller can check HasGEOLines
        /// before asking GEOFileName for a product code.
        /// </summary>
        bool HasGEOLines();
        string GEOFileName(string productCod);
        bool HasLimits();
        int LimitCount();
        /// <summary>
        /// Filters are Func delegates, not expression trees, so they run as ordinary in-memory
        /// predicates over the limit objects.
        /// </summary>
        T GetOneLimit(Func<T, bool> filter);
        IEnumerable<T> GetBySpecLimit(Func<T, bool> filter);
        T GetByIndexLimit(int Index);

        /// <summary>
        /// The parameter members mirror the limit queries one for one, typed by O instead of T.
        /// </summary>
        bool HasParameters();
        int ParametersCount();
        O GetOneParameters(Func<O, bool> filter);
        IEnumerable<O> GetBySpecParameters(Func<O, bool> filter);
        O GetByIndexParameters(int Index);

        /// <summary>
        /// Two overloads build calculations from one limit or from a sequence of limits; both yield
        /// U items ready for CreateOutComes.
        /// </summary>
        IEnumerable<U> CreateCalculators(T limit);
        IEnumerable<U> CreateCalculators(IEnumerable<T> limits);
        /// <summary>
        /// Takes the calculations produced above and returns a single W, the data array for units
        /// V.
        /// </summary>
        W CreateOutComes(IEnumerable<U> Calculations);
        /// <summary>
        /// Export is keyed by its own code string and returns text; it takes no limits or
        /// calculations as arguments.
        /// </summary>
        string CreateExport(string nwCod);
    }

    /// <summary>
    /// Closing the generics here means callers of this interface get AL-typed limits, calculations
    /// and arrays without casts.
    /// </summary>
    public interface IALBimService : LimitsServices.IBimService<ALLimitDTO, ALCalculationDTO, AirUnitsDTO, ALDataArrayDTO, ALVariableGeoDTO, ALParameterDTO>
    {
        /// <summary>
        /// idioma and dPoint are repeated in each product interface because the type of dPoint
        /// differs per product and the generic base has no parameter for it.
        /// </summary>
        string idioma { get; set; }
        ALDataPointDTO dPoint { get; set; }
    }

    public interface I4DEBimService : LimitsServices.IBimService<_4DELimitDTO, _4DECalculationDTO, AirUnitsDTO, _4DEDataArrayDTO, _4DEVariableGeoDTO, _4DEParameterDTO>
    {
        string idioma { get; set; }
        _4DEDataPointDTO dPoint { get; set; }
    }
    public interface I4DFBimService:LimitsServices.IBimService<_4DFLimitDTO, _4DFCalculationDTO, AirUnitsDTO, _4DFDataArrayDTO, _4DFVariableGeoDTO, _4DFParameterDTO>
    {
        string idioma { get; set; }
        _4DFDataPointDTO dPoint { get; set; }
    }

    public interface IAUDIXBimService : LimitsServices.IBimService<AUDIXLimitDTO, AUDIXCalculationDTO, AirUnitsDTO, AUDIXDataArrayDTO, AUDIXVariableGeoDTO, AUDIXParameterDTO>
    {
        string idioma { get; set; }
        AUDIXDataPointDTO dPoint { get; set; }
    }
    public interface ICDDBimService : LimitsServices.IBimService<CDDLimitDTO, CDDCalculationDTO, AirUnitsDTO, CDDDataArrayDTO, CDDVariableGeoDTO, CDDParameterDTO>
    {
        string idioma { get; set; }
        CDDDataPointDTO dPoint { get; set; }
    } 



    /// <summary>
    /// This interface, IBKPENBimService, IBSKRPRBimService and IBSKRPREUBimService use the shared
    /// XParameterDTO instead of a product-specific parameter type.
    /// </summary>
    public interface IBDABimService : LimitsServices.IBimService<BDALimitDTO, BDACalculationDTO, AirUnitsDTO, BDADataArrayDTO, BDAVariableGeoDTO, XParameterDTO>
    {
        string idioma { get; set; }
        BDADataPointDTO dPoint { get; set; }
    }

    public interface IBKAENBimService : LimitsServices.IBimService<BKAENLimitDTO, BKAENCalculationDTO, AirUnitsDTO, BKAENDataArrayDTO, BKAENVariableGeoDTO, BKAENParameterDTO>
    {
        string idioma { get; set; }
        BKAENDataPointDTO dPoint { get; set; }
    }
    public interface IBKPENBimService : LimitsServices.IBimService<BKPENLimitDTO, BKPENCalculationDTO, AirUnitsDTO, BKPENDataArrayDTO, BKPENVariableGeoDTO, XParameterDTO>
    {
        string idioma { get; set; }
        BKPENDataPointDTO dPoint { get; set; }
    }
    public interface IBSGBimService:LimitsServices.IBimService<BSGLimitDTO, BSGCalculationDTO, AirUnitsDTO, BSGDataArrayDTO, BSGVariableGeoDTO, BSGParameterDTO>
    {
        string idioma { get; set; }
        BSGDataPointDTO dPoint { get; set; }
    }
    public interface IBSKRPRBimService : LimitsServices.IBimService<BSKRPRLimitDTO, BSKRPRCalculationDTO, AirUnitsDTO, BSKRPRDataArrayDTO, BSKRPRVariableGeoDTO, XParameterDTO>
    {
        string idioma { get; set; }
        BSKRPRDataPointDTO dPoint { get; set; }
    }
    public interface IBSKRPREUBimService: LimitsServices.IBimService<BSKRPREULimitDTO, BSKRPREUCalculationDTO, AirUnitsDTO, BSKRPREUDataArrayDTO, BSKRPREUVariableGeoDTO, XParameterDTO>
    {
        string idioma { get; set; }
        BSKRPREUDataPointDTO dPoint { get; set; }
    }
    /// <summary>
    /// ICOMBIDQJBimService, ICOMBIPILBimService, IDBBBimService and IDQJBimService pass the base
    /// VariableGeoDTO as Y rather than a product-specific subtype.
    /// </summary>
    public interface ICOMBIDQJBimService : LimitsServices.IBimService<COMBIDQJLimitDTO, COMBIDQJCalculationDTO, AirUnitsDTO, COMBIDQJDataArrayDTO, VariableGeoDTO, COMBIDQJParameterDTO>
    {
        string idioma { get; set; }
        COMBIDQJDataPointDTO dPoint { get; set; }
    }

    public interface ICOMBIDSCBimService : LimitsServices.IBimService<COMBIDSCLimitDTO, COMBIDSCCalculationDTO, AirUnitsDTO, COMBIDSCDataArrayDTO, COMBIDSCVariableGeoDTO, COMBIDSCParameterDTO>
    {
        string idioma { get; set; }
        COMBIDSCDataPointDTO dPoint { get; set; }
    }
    public interface ICOMBIPILBimService : LimitsServices.IBimService<COMBIPILLimitDTO, COMBIPILCalculationDTO, AirUnitsDTO, COMBIPILDataArrayDTO, VariableGeoDTO, COMBIPILParameterDTO> 
    {
        string idioma { get; set; }
        COMBIPILDataPointDTO dPoint { get; set; }
    }

    public interface IDAVBimService : LimitsServices.IBimService<DAVLimitDTO, DAVCalculationDTO, AirUnitsDTO, DAVDataArrayDTO, DAVVariableGeoDTO, DAVParameterDTO>
    {
        string idioma { get; set; }
        DAVDataPointDTO dPoint { get; set; }
    }
    public interface IDBBBimService : LimitsServices.IBimService<DBBLimitDTO, DBBCalculationDTO, AirUnitsDTO, DBBDataArrayDTO, VariableGeoDTO, DBBParameterDTO>
    {
        string idioma { get; set; }
        DBBDataPointDTO dPoint { get; set; }
    }
    /// <summary>
    /// Same shape as the others: product DTOs fill the six generic slots, plus idioma and a DBBRR
    /// data point.
    /// </summary>
    public interface IDBBRRBimService:LimitsServices.IBimService<DBBRRLimitDTO, DBBRRCalculationDTO, AirUnitsDTO, DBBRRDataArrayDTO, DBBRRVariableGeoDTO, DBBRRParameterDTO> 
    {
        string idioma { get; set; }
        DBBRRDataPointDTO dPoint { get; set; }

    }
    public interface IDHVBimService : LimitsServices.IBimService<DHVLimitDTO, DHVCalculationDTO, AirUnitsDTO, DHVDataArrayDTO, DHVVariableGeoDTO, DHVParameterDTO>
    {
        string idioma { get; set; }
        DHVDataPointDTO dPoint { get; set; }
    }
    public interface IDOBimService : LimitsServices.IBimService<DOLimitDTO, DOCalculationDTO, AirUnitsDTO, DODataArrayDTO, DOVariableGeoDTO, DOParameterDTO>
    {
        string idioma { get; set; }
        DODataPointDTO dPoint { get; set; }
    }

    public interface IDQFBimService : LimitsServices.IBimService<DQFLimitDTO, DQFCalculationDTO, AirUnitsDTO, DQFDataArrayDTO, DQFVariableGeoDTO, DQFParameterDTO>
    {
        string idioma { get; set; }
        DQFDataPointDTO dPoint { get; set; }
    }

    public interface IDQJBimService : LimitsServices.IBimService<DQJLimitDTO, DQJCalculationDTO, AirUnitsDTO, DQJDataArrayDTO, VariableGeoDTO, DQJParameterDTO>
    {
        string idioma { get; set; }
        DQJDataPointDTO dPoint { get; set; }
    }

    public interface IDQJARBimService:LimitsServices.IBimService<DQJARLimitDTO, DQJARCalculationDTO, AirUnitsDTO , DQJARDataArrayDTO , DQJARVariableGeoDTO, DQJARParameterDTO>
    {
        string idioma { get; set; }
        DQJARDataPointDTO dPoint { get; set; }
    }

    public interface IDQJFBimService : LimitsServices.IBimService<DQJFLimitDTO, DQJFCalculationDTO, AirUnitsDTO, DQJFDataArrayDTO, DQJFVariableGeoDTO, DQJFParameterDTO>
    {
        string idioma { get; set; }
        DQJFDataPointDTO dPoint { get; set; }
    }

    public interface IDQJSLBimService : LimitsServices.IBimService<DQJSLLimitDTO, DQJSLCalculationDTO, AirUnitsDTO, DQJSLDataArrayDTO, DQJSLVariableGeoDTO, DQJSLParameterDTO>
    {
        string idioma { get; set; }
        DQJSLDataPointDTO dPoint { get; set; }
    }

    /// <summary>
    /// Last of the product interfaces; adding a product means declaring one more interface of this
    /// form with its own DTO set and data point type.
    /// </summary>
    public interface IDQJSLCBimService: LimitsServices.IBimService<DQJSLCLimitDTO, DQJSLCCalculationDTO, AirUnitsDTO, DQJSLCDataArrayDTO, DQJSLCVariableGeoDTO, DQJSLCParameterDTO>
    {
        string idioma { get; set; }
        DQJSLCDataPointDTO dPoint { get; set; }
    }

}
