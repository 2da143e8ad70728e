using SelteTra.DTOs.AttributesDTOs;
using SelteTra.DTOs.ParametersDTOs;
using SelteTra.DTOs.VariablesGeoDTOs;
using SelteTra.Services.GEOServices;
using SelteTra.Services.ParametersServices;
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Xml.Serialization;

namespace SelteTra.Services.BimServices
{
    /// <summary>
    /// Base for the water-unit BIM exporters. Setting a data point loads the parameter row of its
    /// code (geometry variables) and the geometry of its series; CreateExport then writes the row,
    /// the parameters and the geometry as XML.
    /// </summary>
    public abstract class BimService<O> where O : ParameterDTO, new()
    {
        protected O _Parameter;
        protected string _GEOLines;

        protected IGEOService _GEOService = new GEOService();
        protected IParametersService _ParametersService = new ParametersService();

        protected string _RutaGEO = "SelteTra.Repository.GEO.";
        protected string _RutaPARAMETERS = "SelteTra.Repository.PARAMETERS.";

        public bool withBIMTrimble = false;

        public bool HasGEOLines()
        {
            return !string.IsNullOrEmpty(_GEOLines);
        }

        public abstract string GEOFileName(string nwCod);

        public abstract string CreateExport(string nwCod);

        /// <summary>
        /// Loads the product's parameters file and the geometry for a code. The parameter row is
        /// the one whose TYP is the longest start of the code; none gives a null row.
        /// </summary>
        protected void ChargeData(string series, string nwCod)
        {
            using (StreamReader reader = new StreamReader(_ParametersService.loadParameters(_RutaPARAMETERS + series + "Parameters.xml")))
            {
                var serializer = new XmlSerializer(typeof(ParametersListDTO<O>));
                var parameters = ((ParametersListDTO<O>)serializer.Deserialize(reader)).ParametersList ?? new List<O>();
                _Parameter = parameters.Where(x => x.Type != null && nwCod.StartsWith(x.Type))
                    .OrderByDescending(x => x.Type.Length).FirstOrDefault();
            }
            _GEOLines = _GEOService.loadGEO(GEOFileName(nwCod));
        }

        /// <summary>
        /// The geometry variables: each value of the parameter row under its element name.
        /// </summary>
        protected List<Y> GeoVariables<Y>() where Y : VariableGeoDTO, new()
        {
            var variables = new List<Y>();
            foreach (PropertyInfo p in typeof(O).GetProperties())
            {
                var element = p.GetCustomAttribute<XmlElementAttribute>();
                if (p.Name == nameof(ParameterDTO.Type) || element == null || p.GetValue(_Parameter) == null) continue;
                variables.Add(new Y { name = element.ElementName, value = p.GetValue(_Parameter).ToString().Replace(",", ".") });
            }
            return variables;
        }

        protected static Z Attribute<Z>(string name, double value, string unit) where Z : ProductAttributeDTO, new()
        {
            return new Z { name = name, value = Text(value), unit = unit };
        }

        /// <summary>
        /// A capacity that the CNVA, AQS, CTT, CSL and NBS rows hold in kW, as the W of the export.
        /// </summary>
        protected static double Watts(double kW)
        {
            return Math.Round(kW * 1000);
        }

        protected static string Text(double value)
        {
            return value.ToString(CultureInfo.InvariantCulture);
        }

        protected static string Serialize<E>(E export)
        {
            using (var MS = new MemoryStream())
            {
                using (var sw = new StreamWriter(MS, Encoding.UTF8))
                {
                    new XmlSerializer(typeof(E)).Serialize(sw, export);
                }
                return Encoding.UTF8.GetString(MS.ToArray());
            }
        }
    }
}
