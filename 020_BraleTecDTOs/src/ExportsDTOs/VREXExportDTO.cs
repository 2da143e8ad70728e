/*
 * Carries one product for XmlSerializer under a product root, passing the VREX data array,
 * attribute and geometry variable DTOs to the generic ExportDTO base, whose inherited fields back
 * most properties. Plain strings become child elements in declaration order, the two long texts
 * become CDATA elements, and the lists become attributes and cadGeometryVariables wrappers.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;
using BraleTec.DTOs.AccessoriesDTOs;
using BraleTec.DTOs.AttributesDTOs;
using BraleTec.DTOs.DataArraysDTOs;
using BraleTec.DTOs.DataPointsDTOs;
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.VariablesGeoDTOs;

namespace BraleTec.DTOs.ExportsDTOs
{
    [Serializable]
    [XmlRoot("product")]
    public class VREXExportDTO : ExportDTO<AirUnitsDTO, VREXDataArrayDTO, VREXAttributeDTO, VREXVariableGeoDTO, AccessoryDTO>
    {
        [XmlElement]
        public string manufacturer { get { return _manufacturer; } set { _manufacturer = value; } }
        [XmlElement]
        public string orderCode { get { return _orderCode; } set { _orderCode = value; } }
        [XmlElement]
        public string internalSeries { get { return _internalSeries; } set { _internalSeries = value; } }
        [XmlElement]
        public string typeVentilation { get { return _typeVentilation; } set { _typeVentilation = value; } }
        /// <summary>
        /// Unlike the other string members it has its own storage and no preset, so it stays null
        /// and unwritten until a caller sets it.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }
        [XmlElement]
        public string shortDescription { get { return _shortDescription; } set { _shortDescription = value; } }

        /// <summary>
        /// XmlIgnore keeps the raw string out of the XML; the longDescription element comes only
        /// from the CDATA property.
        /// </summary>
        [XmlIgnore]
        public string longDescription { get { return _longDescription; } set { _longDescription = value; } }

        [XmlElement("longDescription")]
        public System.Xml.XmlCDataSection longDescriptionCDATA
        {
            // Each get builds the CDATA node from a throwaway XmlDocument, so the text is emitted
            // without entity escaping.
            get { return new System.Xml.XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<VREXAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        [XmlElement("ventilationData")]
        public VREXDataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

        [XmlIgnore]
        public string lineasBIM { get { return _lineasBIM; } set { _lineasBIM = value; } }

        [XmlElement("cadGeometry")]
        public System.Xml.XmlCDataSection lineasBIMCDATA
        {
            get { return new System.Xml.XmlDocument().CreateCDataSection(lineasBIM); }
            set { lineasBIM = value.Value; }
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<VREXVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }

        /// <summary>
        /// Presets used when nothing overrides them; for example, internalSeries is VREX for a
        /// fresh instance or for XML without that element.
        /// </summary>
        public VREXExportDTO()
        {
            _internalSeries = "VREX";
            _typeVentilation = "L_VSRK";
            _shortDescription = "Volumenstromregler konstant";
        }
    }
}
