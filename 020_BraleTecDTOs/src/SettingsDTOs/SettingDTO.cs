/*
 * Base for typed setting DTOs: OutComes is left out of the XML, and the pressure curve strings are
 * rebuilt from it on every get.
 */
using BraleTec.DTOs.OutcomesDTOs;
using BraleTec.Models.Entities;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Serialization;

namespace BraleTec.DTOs.SettingsDTOs
{
    public abstract class SettingDTO<T> where T : OutcomeDTO
    {
        [XmlAttribute]
        public string name { get; set; }

        [XmlIgnore]
        public List<T> OutComes { get; set; }

        /// <summary>
        /// The empty setter keeps XmlSerializer writing this property; OutComes must be non-null
        /// first.
        /// </summary>
        [XmlElement]
        public string pressureDiffCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }
        [XmlElement]
        public string pressureDiffCurveY { get => string.Join(";", OutComes.Select(oc => oc.PressureLoss.ToString())); set { } }





    }
}
