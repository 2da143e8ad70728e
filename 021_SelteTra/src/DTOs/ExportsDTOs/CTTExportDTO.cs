/*
 * Describes a CTT product for XML export and import through XmlSerializer, with product as the
 * root element. Properties forward to fields inherited from the generic ExportDTO base, typed here
 * with CTT-specific sub-DTOs, so reading or writing one of them reads or writes the base state
 * directly. Two strings are hidden from XML and replaced by XmlCDataSection properties that
 * produce CDATA output; on reading, their setters store the section's text back into those
 * strings.
 */
using SelteTra.DTOs.AccessoriesDTOs;
using SelteTra.DTOs.AttributesDTOs;
using SelteTra.DTOs.CoolingDataDTO;
using SelteTra.DTOs.HeatingDataDTO;
using SelteTra.DTOs.UnitsDTOs;
using SelteTra.DTOs.VariablesGeoDTOs;
using SelteTra.DTOs.VentilationDataDTO;
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;

namespace SelteTra.DTOs.ExportsDTOs
{
    [Serializable]
    [XmlRoot("product")] 
    public class CTTExportDTO : ExportDTO<WaterUnitsDTO, AirUnitsDTO, CTTVentilationDataDTO,
        CTTHeatingDataDTO, CTTCoolingDataDTO, CTTAttributeDTO, CTTVariableGeoDTO, CTTAccessoryDTO>
    {
        /// <summary>
        /// Elements with no explicit name take the property name, for example manufacturer; a null
        /// string is omitted from the output.
        /// </summary>
        [XmlElement] // Hersteller
        public string manufacturer { get => _manufacturer; set => _manufacturer = value; }
        [XmlElement] // Bestellnummer
        public string orderCode { get => _orderCode; set => _orderCode = value; }
        [XmlElement] // Kurzbezeichnung
        public string internalSeries { get => _internalSeries; set => _internalSeries = value; }
        [XmlElement] // Heiztyp
        public string typeHeating { get => _typeHeating; set => _typeHeating = value; }
        [XmlElement] // Komponententyp
        public string componentType { get; set; }
        [XmlElement] // Kurzbeschreibung
        public string shortDescription { get => _shortDescription; set => _shortDescription = value; }
        [XmlIgnore]// Langbeschreibung
        public string longDescription { get => _longDescription; set => _longDescription = value; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
        [XmlArray][XmlArrayItem("attribute")] // Attribute
        public List<CTTAttributeDTO> attributes { get => _attributes; set => _attributes = value; }
        [XmlElement("ventilationData")] // Lüfterdaten
        public CTTVentilationDataDTO ventilationData { get => _VentilationData; set => _VentilationData = value; }
        [XmlElement("heatingData")] // Heizdaten
        public CTTHeatingDataDTO heatingData { get => _HeatingData; set => _HeatingData = value; }
        [XmlElement("coolingData")] // Kühldaten
        public CTTCoolingDataDTO coolingData { get => _CoolingData; set => _CoolingData = value; }
        /// <summary>
        /// Written as an accessories element with accessory children; the getter returns the base
        /// list itself, not a copy.
        /// </summary>
        [XmlArray][XmlArrayItem("accessory")] // Zubehör
        public List<CTTAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }
        [XmlIgnore] // BIM Lines
        public string lineasBIM { get => _lineasBIM; set => _lineasBIM = value; }
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            // CreateCDataSection is called on a new XmlDocument per read, so the returned node is
            // not inserted into that document and is rebuilt each time the serializer asks.
            get { return new XmlDocument().CreateCDataSection(lineasBIM); }
            set { lineasBIM = value.Value; }
        }
        [XmlArray][XmlArrayItem("variable")]
        public List<CTTVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        public CTTExportDTO()
        {
            // Seeded before deserialization assigns any element values.
            _typeHeating = "H_FCU_0";
            _internalSeries = "CTT";
            _shortDescription = "Raumklimamodul";
        }
    }
}
