/*
 * Enum of diffuser cases, where each member carries a Description attribute with the same text as
 * its name, and ToDescriptionStringDiffuser reads that text back. Declaration order sets the
 * integer values, with Difusor_Techo_V_SI_1_X_C as 0, so reordering members changes the numbers
 * they stand for.
 */
using System.ComponentModel;

namespace BELVOVIA.Calculators.ImgAirThrow.Enums
{
    public enum AirThrowDiffuser
    {
        [Description("Difusor_Techo_V_SI_1_X_C")]
        Difusor_Techo_V_SI_1_X_C,
        [Description("Difusor_Techo_V_SI_1_X_F")]
        Difusor_Techo_V_SI_1_X_F,
        [Description("Difusor_Techo_V_NO_1_X")]
        Difusor_Techo_V_NO_1_X,
        [Description("Difusor_Techo_X_SI_1_X")]
        Difusor_Techo_X_SI_1_X,
        [Description("Difusor_Techo_X_SI_1_Xkr")]
        Difusor_Techo_X_SI_1_Xkr,
        [Description("Difusor_Techo_X_SI_2_X")]
        Difusor_Techo_X_SI_2_X,
        [Description("Difusor_Techo_Z1_SI_1_X")]
        Difusor_Techo_Z1_SI_1_X,
        [Description("Difusor_Techo_Z1_SI_1_Xkr")]
        Difusor_Techo_Z1_SI_1_Xkr,
    }
}
