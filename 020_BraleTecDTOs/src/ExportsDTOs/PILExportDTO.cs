/*
 * Builds the XML form of a PIL product under a product root, binding the ExportDTO base to
 * AirUnitsDTO, PILDataArrayDTO, PILAttributeDTO, PILVariableGeoDTO and PILAccessoryDTO. All
 * properties except componentType delegate to inherited fields. The long description and lineasBIM
 * text are hidden from XmlSerializer and re-emitted as CDATA. Attributes, accessories and geometry
 * variables are re-declared with new so each list gets its own item name.
 */
using BraleTec.DTOs.AccessoriesDTOs;
using BraleTec.DTOs.AttributesDTOs;
using BraleTec.DTOs.DataArraysDTOs;
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.VariablesGeoDTOs;
using BraleTec.Model.DTOs;
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;

namespace BraleTec.DTOs.ExportsDTOs
{
    [Serializable]
    [XmlRoot("product")]
    public class PILExportDTO : ExportDTO<AirUnitsDTO, PILDataArrayDTO, PILAttributeDTO, PILVariableGeoDTO, PILAccessoryDTO>
    {
        [XmlElement]
        public string manufacturer
        {
            get
            {
                return _manufacturer;
            }
            set
            {
                _manufacturer = value;
            }
        }
        [XmlElement]
        public string orderCode
        {
            get
            {
                return _orderCode;
            }
            set
            {
                _orderCode = value;
            }
        }

        [XmlElement]
        public string internalSeries
        {
            get
            {
                return _internalSeries;
            }
            set
            {
                _internalSeries = value;
            }
        }

        [XmlElement]
        public string typeVentilation
        {
            get
            {
                return _typeVentilation;
            }
            set
            {
                _typeVentilation = value;
            }
        }
        /// <summary>
        /// Has its own backing field and no default. A null value means XmlSerializer writes no
        /// componentType element.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }

        [XmlElement]
        public string shortDescription
        {
            get
            {
                return _shortDescription;
            }
            set
            {
                _shortDescription = value;
            }
        }

        [XmlIgnore]
        public string longDescription
        {
            get
            {
                return _longDescription;
            }
            set
            {
                _longDescription = value;
            }
        }

        /// <summary>
        /// Wraps longDescription in CDATA so characters such as &lt; and &amp; appear literally
        /// inside &lt;![CDATA[…]]&gt; instead of as entities. A public setter is required for
        /// XmlSerializer to include the property.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public new List<PILAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        [XmlElement("ventilationData")]
        public new PILDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

        /// <summary>
        /// Writes each PILAccessoryDTO as an accessory element inside accessories. The list lives
        /// in the inherited _accesories field shared with the base.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory")]
        public new List<PILAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }

        [XmlIgnore]
        public string lineasBIM
        {
            get
            {
                return _lineasBIM;
            }
            set
            {
                _lineasBIM = value;
            }
        }

        /// <summary>
        /// Maps lineasBIM to a cadGeometry element written as CDATA. On reading, only the node's
        /// text is kept.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        /// <summary>
        /// Re-exposes the inherited _VarialbleGeoDTO list typed as PILVariableGeoDTO, with each
        /// item named variable.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
        public new List<PILVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// The typeVentilation default matches MINOPABExportDTO and SARPExportDTO. Values set here
        /// survive deserialization when the input lacks the corresponding element.
        /// </summary>
        public PILExportDTO()
        {
            this._typeVentilation = "L_DLDL";
            this._internalSeries = "PIL";
            this._shortDescription = "Deckenimpulsauslässe";
        }

    }
}
