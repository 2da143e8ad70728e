/*
 * Maps one VARS product onto a "product" XML document for XmlSerializer. Every property except
 * componentType is a pass-through to a field inherited from the generic ExportDTO base. Long
 * description and CAD geometry text are held as strings and serialized through CDATA wrappers. The
 * geometry's variables are written as a separate list.
 */
using BraleTec.DTOs.AttributesDTOs;
using BraleTec.DTOs.DataArraysDTOs;
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.VariablesGeoDTOs;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;

namespace BraleTec.DTOs.ExportsDTOs
{
	[System.Serializable()]
	[System.Xml.Serialization.XmlRoot("product")]
	public class VARSExportDTO : ExportDTO<AirUnitsDTO, VARSDataArrayDTO, VARSAttributeDTO, VARSVariableGeoDTO, AccessoriesDTOs.AccessoryDTO>
	{
		[XmlElement]
		public string manufacturer { get { return _manufacturer; } set { this._manufacturer = value; } }

		[XmlElement]
		public string orderCode { get { return _orderCode; } set { this._orderCode = value; } }

		[XmlElement]
		public string internalSeries { get { return _internalSeries; } set { this._internalSeries = value; } }

		[XmlElement]
		public string typeVentilation { get { return _typeVentilation; } set { this._typeVentilation = value; } }

		/// <summary>
		/// This property is the only serialized member with storage of its own in this class. It
		/// remains null until set.
		/// </summary>
		[XmlElement]
		public string componentType { get; set; }

		[XmlElement]
		public string shortDescription { get { return _shortDescription; } set { this._shortDescription = value; } }

		[XmlIgnore]
		public string longDescription { get { return _longDescription; } set { this._longDescription = value; } }

		/// <summary>
		/// XmlSerializer uses this wrapper for the longDescription element in place of the ignored
		/// string. A new CDATA node is built from the string on each get, and a set takes the
		/// node's Value.
		/// </summary>
		[XmlElement("longDescription")]
		public XmlCDataSection longDescriptionCDATA
		{
			get 
			{ 	
				return new XmlDocument().CreateCDataSection(longDescription);
			} 
			set 
			{	
				longDescription = value.Value;
			} 
		}

		[XmlArray]
		[XmlArrayItem("attribute")]
		public List<VARSAttributeDTO> attributes { get { return _attributes; } set { this._attributes = value; } }

		[XmlElement("ventilationData")]
		public VARSDataArrayDTO dataArray { get { return _dataArray; } set { this._dataArray = value; } }
		[XmlIgnore]
		public string lineasBIM { get { return _lineasBIM; } set { this._lineasBIM = value; } }
		/// <summary>
		/// This wraps lineasBIM as CDATA in the cadGeometry element, like the long-description
		/// wrapper.
		/// </summary>
		[XmlElement("cadGeometry")]
		public XmlCDataSection lineasBIMCDATA
		{
			get { return new XmlDocument().CreateCDataSection(lineasBIM); }
			set { this.lineasBIM = value.Value; }
		}
		/// <summary>
		/// Each item becomes a "variable" child of cadGeometryVariables, and the list itself lives
		/// in the inherited _VarialbleGeoDTO field.
		/// </summary>
		[XmlArray]
		[XmlArrayItem("variable")]
		public List<VARSVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { this._VarialbleGeoDTO = value; } }

		/// <summary>
		/// The base constructor runs before these assignments, so the VARS defaults take precedence
		/// until a caller or the XML changes them.
		/// </summary>
		public VARSExportDTO() : base()
		{
			_internalSeries = "VARS";
			_typeVentilation = "L_VSRK";
			_shortDescription = "Volumenstromregler konstant";
		}
	}
}
