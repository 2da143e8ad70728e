/*
 * Extension methods that turn a member of AirThrowSlotDiffuser, AirThrowDiffuser or AirThrowD601
 * into its Description text. The three bodies are identical: reflection finds the enum field named
 * by ToString(), reads its DescriptionAttribute entries and returns the first one's text. If no
 * attribute is present, they return an empty string.
 */
using BELVOVIA.Calculators.ImgAirThrow.Enums;

namespace BELVOVIA.Calculators.ImgAirThrow.Extension
{
    public static class AirThrowExtentions
    {
        public static string ToDescriptionStringSlotDiffuser(this AirThrowSlotDiffuser val)
        {
            // val must be a named member; for an undefined value such as a cast 99, ToString()
            // gives "99", GetField returns null and the chained call throws
            // NullReferenceException.
            var attributes = (System.ComponentModel.DescriptionAttribute[])val.GetType().GetField(val.ToString()).GetCustomAttributes(typeof(System.ComponentModel.DescriptionAttribute), false);
            if (attributes.Length == 0)
                return string.Empty;
            return attributes[0].Description;
        }

        public static string ToDescriptionStringDiffuser(this AirThrowDiffuser val)
        {
            var attributes = (System.ComponentModel.DescriptionAttribute[])val.GetType().GetField(val.ToString()).GetCustomAttributes(typeof(System.ComponentModel.DescriptionAttribute), false);
            if (attributes.Length == 0)
                return string.Empty;
            return attributes[0].Description;
        }

        public static string ToDescriptionStringD601(this AirThrowD601 val)
        {
            var attributes = (System.ComponentModel.DescriptionAttribute[])val.GetType().GetField(val.ToString()).GetCustomAttributes(typeof(System.ComponentModel.DescriptionAttribute), false);
            if (attributes.Length == 0)
                return string.Empty;
            return attributes[0].Description;
        }
    }
}
