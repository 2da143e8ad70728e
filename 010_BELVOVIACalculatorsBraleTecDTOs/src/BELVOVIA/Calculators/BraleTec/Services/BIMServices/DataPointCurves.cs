using BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.Services.BIMServices
{
    /// <summary>
    /// Curves of a product through its calculated row: the pressure loss grows with the square of
    /// the air flow and the sound power level by 50·log10 of the air-flow ratio. A row without air
    /// flow cannot be scaled and gives its own values.
    /// </summary>
    public static class DataPointCurves
    {
        public static int PressureLoss(DataPointDTO row, int airFlow)
        {
            if (row.AirFlow <= 0 || airFlow <= 0) return row.PressureLoss;
            double ratio = (double)airFlow / row.AirFlow;
            return (int)Math.Round(row.PressureLoss * ratio * ratio, 0);
        }

        public static int SoundLevel(DataPointDTO row, int airFlow)
        {
            if (row.AirFlow <= 0 || airFlow <= 0) return row.SoundLevel;
            return (int)Math.Round(row.SoundLevel + 50 * Math.Log10((double)airFlow / row.AirFlow), 0);
        }

        /// <summary>
        /// The parameter row of a code: the one whose TYP is the longest start of the code.
        /// </summary>
        public static O ParameterOf<O>(IEnumerable<O> parameters, string code) where O : ParameterDTO
        {
            return parameters?.Where(x => x.Type != null && code.StartsWith(x.Type))
                .OrderByDescending(x => x.Type.Length).FirstOrDefault();
        }

        /// <summary>
        /// The geometry variables of a parameter row: each text value under its element name.
        /// </summary>
        public static List<Y> Variables<Y>(ParameterDTO parameter, Func<string, string, Y> variable) where Y : VariableGeoDTO
        {
            var variables = new List<Y>();
            foreach (PropertyInfo p in parameter.GetType().GetProperties())
            {
                var element = p.GetCustomAttribute<XmlElementAttribute>();
                if (p.Name == nameof(ParameterDTO.Type) || element == null || p.PropertyType != typeof(string)) continue;
                var value = (string)p.GetValue(parameter);
                if (value != null) variables.Add(variable(string.IsNullOrEmpty(element.ElementName) ? p.Name : element.ElementName, value.Replace(",", ".")));
            }
            return variables;
        }
    }
}
