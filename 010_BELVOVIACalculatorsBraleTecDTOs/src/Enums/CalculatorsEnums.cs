namespace BELVOVIA.Calculators.Enums
{
    /// <summary>
    /// Names shared by the calculators' exports.
    /// </summary>
    public static class CalculatorsEnums
    {
        /// <summary>
        /// The component type that a BIM export for Trimble names.
        /// </summary>
        public enum componentType
        {
            airOutlet
        }
    }
}
