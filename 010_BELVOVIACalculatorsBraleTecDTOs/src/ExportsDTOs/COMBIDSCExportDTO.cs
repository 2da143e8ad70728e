/*
 * Maps one product of this series to an XML document rooted at a product element, for use with
 * XmlSerializer. Most properties read and write fields inherited from the generic ExportDTO base.
 * The long description and the cadGeometry text are kept as strings and serialized through CDATA
 * wrapper properties. The constructor fills in the series defaults before any document is read.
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
    public class COMBIDSCExportDTO : ExportDTO<AirUnitsDTO, COMBIDSCDataArrayDTO, COMBIDSCAttributeDTO, COMBIDSCVariableGeoDTO, COMBIDSCAccessoryDTO>
    {
        [XmlElement]
        public string manufacturer
        {
            get { return _manufacturer; }
            set { _manufacturer = value; }
        }

        [XmlElement]
        public string orderCode
        {
            get { return _orderCode; }
            set { _orderCode = value; }
        }

        [XmlElement]
        public string internalSeries
        {
            get { return _internalSeries; }
            set { _internalSeries = value; }
        }

        [XmlElement]
        public string typeVentilation
        {
            get { return _typeVentilation; }
            set { _typeVentilation = value; }
        }

        /// <summary>
        /// Has its own storage and no default, so it is null, and no element is written, until
        /// assigned.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }

        [XmlElement]
        public string shortDescription
        {
            get { return _shortDescription; }
            set { _shortDescription = value; }
        }

        /// <summary>
        /// Excluded from the XML because longDescriptionCDATA writes the same text.
        /// </summary>
        [XmlIgnore]
        public string longDescription
        {
            get { return _longDescription; }
            set { _longDescription = value; }
        }

        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                // Produces a CDATA node so markup characters in the text stay unescaped; a fresh
                // XmlDocument per read serves only as the node factory.
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                // On load the node's Value carries the raw text back into the string property.
                longDescription = value.Value;
            }
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<COMBIDSCAttributeDTO> attributes
        {
            get
            {
                return _attributes;
            }
            set
            {
                _attributes = value;
            }
        }

        /// <summary>
        /// Declared before dataArray, so XmlSerializer writes accessories ahead of ventilationData
        /// in this class.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<COMBIDSCAccessoryDTO> accessories
        {
            get
            {
                return _accesories;
            }
            set
            {
                _accesories = value;
            }
        }


        [XmlElement("ventilationData")]
        public COMBIDSCDataArrayDTO dataArray
        {
            get { return _dataArray; }
            set { _dataArray = value; }
        }

        /// <summary>
        /// Ignored by the serializer; lineasBIMCDATA carries this text as the cadGeometry element.
        /// </summary>
        [XmlIgnore]
        public string lineasBIM
        {
            get { return _lineasBIM; }
            set { _lineasBIM = value; }
        }

        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(lineasBIM);
            }
            set
            {
                lineasBIM = value.Value;
            }
        }

        /// <summary>
        /// Written as a cadGeometryVariables wrapper holding one variable element per entry.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<COMBIDSCVariableGeoDTO> cadGeometryVariables
        {
            get
            {
                return _VarialbleGeoDTO;
            }
            set
            {
                _VarialbleGeoDTO = value;
            }
        }

        // Constructor with the type of vent and internal series instauciate
        public COMBIDSCExportDTO()
        {
            // XmlSerializer calls this constructor first, so these values survive a load only when
            // the document lacks the matching elements.
            _typeVentilation = "L_SDL";
            _internalSeries = "COMBIDSC";
            _shortDescription = "Schlitzdurchlass";
        }
    }
}
