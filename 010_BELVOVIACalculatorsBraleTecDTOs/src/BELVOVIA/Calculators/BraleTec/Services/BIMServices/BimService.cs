/*
 * Holds the shared machinery for one product family's BIM export: at construction it deserializes
 * the family's limits from an embedded XML resource, and derived classes later load parameters and
 * geometry lines into the protected fields. The limit and parameter lists are read through count,
 * filter and index accessors. Each limit's Min and Max are spread into eight evenly spaced
 * air-flow calculations, which a derived class turns into a data array and then into the
 * serialized export through the abstract members.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using BELVOVIA.Calculators.BraleTec.Services.GEOServices;
using BELVOVIA.Calculators.BraleTec.Services.ParametersServices;
using BELVOVIA.Calculators.BraleTec.Services.XMLServices;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Serialization;
using DataArraysDTOs = BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices
{

    /// <summary>
    /// T is one limit and Z is the XML container deserialized to fill the limit list; O is one
    /// parameter and P its container; U is one calculation and W the data array built from them.
    /// </summary>
    public abstract class BimService<T, U, V, W, Z, Y, O, P> : IBimService<T, U, V, W, Y, O>
        where T : LimitDTO, new()
        where U : CalculationDTO, new()
        where V : UnitsDTO, new()
        where W : DataArraysDTOs.DataArrayDTO<V>, new()
        where Z : LimitsDTO<T>, new()
        where Y : VariableGeoDTO, new()
        where O : ParameterDTO, new()
        where P : ParametersDTO<O>, new()
    {
        //Variables
        protected IEnumerable<T> _Limits;
        /// <summary>
        /// Stays null until a derived class calls ChargeParameters.
        /// </summary>
        protected IEnumerable<O> _Parameters;
        /// <summary>
        /// Geometry text loaded by a derived class; HasGEOLines treats null and empty alike as
        /// absent.
        /// </summary>
        protected string _GEOLines;
        /// <summary>
        /// Filled and reset by derived classes; the base class only declares it.
        /// </summary>
        protected string _longDescription;

        //Servcies
        protected IXMLService _XMLService;
        protected IGEOService _GEOService;
        protected IParametersService _ParametersService;

        //List Path
        protected string _RutaGEO = "BELVOVIA.Calculators.BraleTec.Repository.GEO.";
        /// <summary>
        /// Both prefixes are joined with a relative resource name to form a manifest resource name.
        /// </summary>
        protected string _RutaPARAMETERS = "BELVOVIA.Calculators.BraleTec.Repository.PARAMETERS.";

        //Bim Trimble
        public bool withBIMTrimble = false;

        /// <summary>
        /// The services must exist before ChargeLimits, which uses the XML service. ChargeLimits is
        /// virtual, so a derived override runs before the derived constructor body does.
        /// </summary>
        public BimService(string LimitXMLFile)
        {
            _XMLService = new XMLService();
            _GEOService = new GEOService();
            _ParametersService = new ParametersService();
            ChargeLimits(LimitXMLFile);
        }

        public bool HasGEOLines()
        {
            return !string.IsNullOrEmpty(_GEOLines);
        }

        public bool HasLimits()
        {
            // Count() enumerates the sequence; null and empty both count as having no limits.
            return _Limits != null && _Limits.Count() > 0;
        }

        public int LimitCount()
        {
            if (!HasLimits())
            {
                return 0;
            }
            return _Limits.Count();
        }

        /// <summary>
        /// Unlike HasLimits, this accessor and the two below do not guard against a null list.
        /// FirstOrDefault returns null when nothing matches.
        /// </summary>
        public T GetOneLimit(Func<T, bool> filter)
        {
            return _Limits.FirstOrDefault(filter);
        }

        public IEnumerable<T> GetBySpecLimit(Func<T, bool> filter)
        {
            return _Limits.Where(filter);
        }

        /// <summary>
        /// ElementAt throws ArgumentOutOfRangeException for an index outside 0 to LimitCount() - 1.
        /// </summary>
        public T GetByIndexLimit(int Index)
        {
            return _Limits.ElementAt(Index);
        }

        public bool HasParameters()
        {
            return _Parameters != null && _Parameters.Count() > 0;
        }

        public int ParametersCount()
        {
            if (!HasParameters())
            {
                return 0;
            }
            return _Parameters.Count();
        }

        public O GetOneParameters(Func<O, bool> filter)
        {
            return _Parameters.FirstOrDefault(filter);
        }

        public IEnumerable<O> GetBySpecParameters(Func<O, bool> filter)
        {
            return _Parameters.Where(filter);
        }

        public O GetByIndexParameters(int Index)
        {
            return _Parameters.ElementAt(Index);
        }

        public abstract string GEOFileName(string nwCod);

        /// <summary>
        /// Min and Max are strings parsed with the current culture. The range is split into seven
        /// equal steps, which gives eight points including both ends: Min 100 and Max 800 give 100,
        /// 200, … 800. Each point is rounded to a whole air flow.
        /// </summary>
        public virtual IEnumerable<U> CreateCalculators(T Limit)
        {
            double _min = Double.Parse(Limit.Min);
            double _max = Double.Parse(Limit.Max);
            List<U> calculations = new List<U>();
            for (int i = 0; i <= 7; i++)
            {
                calculations.Add(new U
                {
                    Type = Limit.Type,
                    AirFlow = (int)Math.Round(_min + ((_max - _min) / 7) * i, 0)
                });
            }
            return calculations;
        }

        /// <summary>
        /// Repeats the eight-point spread for every limit and joins the results, so n limits give
        /// 8n calculations in input order.
        /// </summary>
        public virtual IEnumerable<U> CreateCalculators(IEnumerable<T> Limits)
        {
            List<U> calculations = new List<U>();

            foreach (var dato in Limits)
            {
                LimitDTO Limit = (LimitDTO)dato;
                double _min = Double.Parse(Limit.Min);
                double _max = Double.Parse(Limit.Max);
                for (int i = 0; i <= 7; i++)
                {
                    calculations.Add(new U
                    {
                        Type = Limit.Type,
                        AirFlow = (int)Math.Round(_min + ((_max - _min) / 7) * i, 0)
                    });
                }
            }

            return calculations;
        }

        protected virtual void ChargeLimits(string LimitXMLFile)
        {
            // The resource stream is wrapped by the reader, so disposing the reader also closes
            // the stream.
            using (StreamReader reader = new StreamReader(_XMLService.loadXML(LimitXMLFile)))
            {
                XmlSerializer serializer = new XmlSerializer(typeof(Z));
                Z returnObject = (Z)serializer.Deserialize(reader);
                _Limits = returnObject.LimitsList;
            }
        }

        /// <summary>
        /// Not called by the base class; a derived class calls it when it needs _Parameters.
        /// </summary>
        protected virtual void ChargeParameters(string ParametersFile)
        {
            using (StreamReader reader = new StreamReader(_ParametersService.loadParameters(ParametersFile)))
            {
                XmlSerializer serializer = new XmlSerializer(typeof(P));
                P returnObject = (P)serializer.Deserialize(reader);
                _Parameters = returnObject.ParametersList;
            }
        }

        /// <summary>
        /// The abstract CreateOutComes and CreateExport are where a derived class builds the data
        /// array and the serialized export.
        /// </summary>
        public abstract W CreateOutComes(IEnumerable<U> Calculations);

        public abstract string CreateExport(string nwCod);

    }
}
