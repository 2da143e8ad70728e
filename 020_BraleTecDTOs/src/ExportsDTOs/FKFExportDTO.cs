/*
 * Holds one FKF product record for XML serialization, mapping public properties onto the protected
 * fields of the generic ExportDTO base. The base constructor sets the manufacturer, and this
 * constructor then sets the series, ventilation type and short description. This type declares no
 * accessories property, so the base accessory list, typed as plain AccessoryDTO, is never written
 * to or read from the XML.
 */
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;
using BraleTec.DTOs.AccessoriesDTOs;
using BraleTec.DTOs.AttributesDTOs;
using BraleTec.DTOs.DataArraysDTOs;
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.VariablesGeoDTOs;

namespace BraleTec.DTOs.ExportsDTOs
{

    /// <summary>
    /// Uses the same "product" root as the slot-diffuser exports, so internalSeries distinguishes
    /// FKF records.
    /// </summary>
    [System.Serializable]
    [XmlRoot("product")]
	public class FKFExportDTO : ExportDTO<AirUnitsDTO,FKFDataArrayDTO, FKFAttributeDTO, FKFVariableGeoDTO, AccessoryDTO>
	{
        #region Properties

        #region Export Properties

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
		/// This auto-property has its own storage, separate from the base _componentType field.
		/// </summary>
		[XmlElement]
		public string componentType { get; set; }

		[XmlElement]
		public string shortDescription
		{
			get => _shortDescription;
			set => _shortDescription = value;
		}

        /// <summary>
        /// Hidden from the serializer, because longDescriptionCDATA writes this text.
        /// </summary>
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        /// <summary>
        /// The getter wraps the text in a CDATA node from a new XmlDocument, so markup is written
        /// unescaped. The setter copies the node's Value back into longDescription.
        /// </summary>
        [XmlElement( "longDescription" )]
        public XmlCDataSection longDescriptionCDATA
        {
	        get
	        {
		        var doc = new XmlDocument();
				return doc.CreateCDataSection(longDescription);
	        }
	        set => longDescription = value.Value;
        }

		/// <summary>
		/// Written as an attributes element with one attribute child per entry.
		/// </summary>
		[XmlArray]
		[XmlArrayItem("attribute")]
		public List<FKFAttributeDTO> attributes
		{
			get => _attributes;
			set => _attributes = value;
		}

		/// <summary>
		/// Serialized under the name ventilationData, the same element name the other export types
		/// use.
		/// </summary>
		[XmlElement("ventilationData")]
		public FKFDataArrayDTO dataArray
		{
			get => _dataArray;
			set => _dataArray = value;
		}

		#endregion

		#region Export Properties CADGeometry

        [XmlIgnore]
		public string lineasBIM
		{
			get => _lineasBIM;
			set => _lineasBIM = value;
		}

		/// <summary>
		/// Uses the same CDATA wrapping for lineasBIM, emitted as the cadGeometry element.
		/// </summary>
		[XmlElement( "cadGeometry" )]
		public XmlCDataSection lineasBIMCDATA
		{
			get
			{
				var doc = new XmlDocument();
				return doc.CreateCDataSection(lineasBIM);
			}
			set => lineasBIM = value.Value;
		}

        [XmlArray]
        [XmlArrayItem( "variable" )]
		public List<FKFVariableGeoDTO> cadGeometryVariables
		{
			get => _VarialbleGeoDTO;
			set => _VarialbleGeoDTO = value;
		}

		#endregion

        #endregion

        #region Constructor

        public FKFExportDTO() : base()
        {
            // These values are applied after the base constructor has set the manufacturer, and
            // they differ from the slot-diffuser defaults used by the other export types.
            _typeVentilation = "L_FK";
            _internalSeries = "FKF";
            _shortDescription = "Schwebstofffilterkasten";
        }

        #endregion

    }
}
