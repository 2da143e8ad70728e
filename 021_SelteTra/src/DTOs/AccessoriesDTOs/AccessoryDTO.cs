/*
 * Empty base with a public parameterless constructor, from which each series' accessory type
 * derives.
 */
using System.Xml.Serialization;

namespace SelteTra.DTOs.AccessoriesDTOs
{
    public class AccessoryDTO
    {
        #region Constructor

        public AccessoryDTO() { }
        #endregion
    }
}
