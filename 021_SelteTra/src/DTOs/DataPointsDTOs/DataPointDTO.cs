/*
 * Abstract base whose identity is its Type string. ToString returns it, Equals requires the same
 * runtime class and an ordinal-equal Type, and GetHashCode hashes Type.
 */
using System;

namespace SelteTra.DTOs.DataPointsDTOs
{
    public abstract class DataPointDTO
    {
        #region Propiedades
        public string  Type { get; set; }
        #endregion

        #region Constructor

        public DataPointDTO() { }
        #endregion

        public override string ToString()
        {
            return Type;
        }

        public override bool Equals(object obj)
        {
            // The runtime-class check means that a CNV point and a CSL point with equal Type are
            // still unequal, while two null Types match.
            if (obj == null || !obj.GetType().Equals(GetType())) return false;
            return string.Equals(Type, ((DataPointDTO)obj).Type);
        }

        public override int GetHashCode()
        {
            // A null Type hashes to 0, which agrees with Equals treating two null Types as equal.
            return this.Type?.GetHashCode() ?? 0;
        }
    }
}
