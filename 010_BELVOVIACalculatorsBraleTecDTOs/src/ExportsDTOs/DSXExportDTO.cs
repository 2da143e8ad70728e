/*
 * Maps one DSX product onto XML rooted at product for XmlSerializer. The properties are
 * pass-throughs to fields inherited from the generic ExportDTO base, which is typed with DSX data
 * array, attribute, geometry variable and accessory DTOs. Element and item names come from the
 * attributes here. The long description and CAD geometry go out as CDATA through wrapper
 * properties. The constructor presets three fields after base().
 */
using System;
using System.Xml.Serialization;
using System.Xml;
using System.Collections.Generic;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;


namespace BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs
{
    [Serializable()]
    [XmlRoot("product")]
    public class DSXExportDTO : ExportDTO<AirUnitsDTO, DSXDataArrayDTO, DSXAttributeDTO, DSXVariableGeoDTO, DSXAccessoryDTO>
    {
        #region Att

        [XmlElement()]
        public string manufacturer { get { return _manufacturer; } set { _manufacturer = value; } }

        [XmlElement()]
        public string orderCode { get { return _orderCode; } set { _orderCode = value; } }

        [XmlElement()]
        public string internalSeries { get { return _internalSeries; } set { _internalSeries = value; } }

        [XmlElement()]
        public string typeVentilation { get { return _typeVentilation; } set { _typeVentilation = value; } }

        #region 2658 feedback
        /// <summary>
        /// Uses its own storage, not a base field. It is null by default, and the serializer skips
        /// null strings, so the element is optional.
        /// </summary>
        [XmlElement()]
        public string componentType { get; set; }
        #endregion

        [XmlElement()]
        public string shortDescription { get { return _shortDescription; } set { _shortDescription = value; } }

        /// <summary>
        /// Not serialized directly; longDescriptionCDATA writes this text.
        /// </summary>
        [XmlIgnore()]
        public string longDescription { get { return _longDescription; } set { _longDescription = value; } }

        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            // A new XmlDocument and CDATA node are made per read, so the node reflects the string
            // only at that moment and markup is kept verbatim.
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            // On deserialization the node's text replaces the string; the setter expects a
            // non-null node.
            set { longDescription = value.Value; }
        }

        [XmlArray()]
        [XmlArrayItem("attribute")]
        public List<DSXAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        /// <summary>
        /// Each accessory becomes an accessory element inside an accessories wrapper, backed by the
        /// base list.
        /// </summary>
        [XmlArray()]
        [XmlArrayItem("accessory")]
        public List<DSXAccessoryDTO> accessories { get { return _accesories; } set { _accesories = value; } }

        [XmlElement("ventilationData")]
        public DSXDataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

        [XmlIgnore()]
        public string lineasBIM { get { return _lineasBIM; } set { _lineasBIM = value; } }

        /// <summary>
        /// CDATA wrapper for lineasBIM under the element name cadGeometry.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get { return new XmlDocument().CreateCDataSection(lineasBIM); }
            set { lineasBIM = value.Value; }
        }

        [XmlArray()]
        [XmlArrayItem("variable")]
        public List<DSXVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }
        #endregion

        #region Constructor
        /// <summary>
        /// The defaults are assigned after base(), so they take precedence over any values the base
        /// constructor set in these fields.
        /// </summary>
        public DSXExportDTO() : base()
        {
            this._typeVentilation = "L_SDL";
            this._internalSeries = "DSX";
            this._shortDescription = "Schlitzdurchlass";
        }
        #endregion
    }
}
