using SelteTra.DTOs.AccessoriesDTOs;
using SelteTra.DTOs.AttributesDTOs;
using SelteTra.DTOs.UnitsDTOs;
using SelteTra.DTOs.VariablesGeoDTOs;
using System.Collections.Generic;

namespace SelteTra.DTOs.ExportsDTOs
{
    /// <summary>
    /// Shared fields for the water-unit exports. U and V are the water and air units, D, H and C the
    /// ventilation, heating and cooling data, Z the attribute type, Y the geometry variable type and
    /// R the accessory type; subclasses expose these fields as XML properties.
    /// </summary>
    public abstract class ExportDTO<U, V, D, H, C, Z, Y, R>
        where U : WaterUnitsDTO, new()
        where V : AirUnitsDTO, new()
        where Z : AttributeDTO
        where Y : VariableGeoDTO
        where R : AccessoryDTO
    {
        protected string _manufacturer;
        protected string _orderCode;
        protected string _internalSeries;
        protected string _typeHeating;
        protected string _shortDescription;
        protected string _longDescription;
        protected List<Z> _attributes;
        protected D _VentilationData;
        protected H _HeatingData;
        protected C _CoolingData;
        protected List<R> _accesories;
        protected string _lineasBIM;
        protected List<Y> _VarialbleGeoDTO;

        public ExportDTO()
        {
            _manufacturer = "BELVOVIA";
        }

        public override string ToString()
        {
            return _orderCode;
        }

        public override bool Equals(object obj)
        {
            if (obj == null || !obj.GetType().Equals(GetType()))
            {
                return false;
            }
            return string.Equals(_orderCode, ((ExportDTO<U, V, D, H, C, Z, Y, R>)obj)._orderCode);
        }

        public override int GetHashCode()
        {
            return _orderCode == null ? 0 : _orderCode.GetHashCode();
        }
    }
}
