/*
 * Turns one 4DF product into XML rooted at a product element, through XmlSerializer attributes on
 * properties backed by fields of the generic ExportDTO base. Short strings become plain elements,
 * the long description and CAD geometry text become CDATA sections, and the attribute, accessory
 * and variable lists become wrapper elements. The constructor presets three values before callers
 * or the deserializer assign anything.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;
using BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs
{
    [Serializable]
    [XmlRoot("product")]
    public class _4DFExportDTO : ExportDTO<AirUnitsDTO, _4DFDataArrayDTO, _4DFAttributeDTO, _4DFVariableGeoDTO, _4DFAccessoryDTO>
    {
        [XmlElement]
        public string manufacturer
        {
            get => _manufacturer;
            set => _manufacturer = value;
        }

        [XmlElement]
        public string orderCode
        {
            get => _orderCode;
            set => _orderCode = value;
        }

        [XmlElement]
        public string internalSeries
        {
            get => _internalSeries;
            set => _internalSeries = value;
        }

        [XmlElement]
        public string typeVentilation
        {
            get => _typeVentilation;
            set => _typeVentilation = value;
        }

        /// <summary>
        /// componentType lives in this class's own auto-property rather than in a base-class field.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }

        [XmlElement]
        public string shortDescription
        {
            get => _shortDescription;
            set => _shortDescription = value;
        }

        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        /// <summary>
        /// Each get wraps longDescription in a newly created CDATA node so its markup is written
        /// unescaped. Each set copies the node's Value back into longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<_4DFAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlElement("ventilationData")]
        public _4DFDataArrayDTO dataArray
        {
            get => _dataArray;
            set => _dataArray = value;
        }

        /// <summary>
        /// Produces an accessories wrapper element with one accessory child per list item, declared
        /// after dataArray.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<_4DFAccessoryDTO> accessories
        {
            get => _accesories;
            set => _accesories = value;
        }

        [XmlIgnore]
        public string lineasBIM
        {
            get => _lineasBIM;
            set => _lineasBIM = value;
        }

        /// <summary>
        /// Writes lineasBIM as the cadGeometry CDATA element, creating a new XmlDocument on every
        /// read.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<_4DFVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        /// <summary>
        /// The series value is 4DF, without the underscore that begins the class name.
        /// XmlSerializer calls this constructor before reading elements, so these defaults survive
        /// when the input omits them.
        /// </summary>
        public _4DFExportDTO()
        {
            _typeVentilation = "L_DLDL";
            _internalSeries = "4DF";
            _shortDescription = "Deckenimpulsauslässe";
        }
    }
}
