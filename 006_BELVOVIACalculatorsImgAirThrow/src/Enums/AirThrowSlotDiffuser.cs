/*
 * Enum of slot-diffuser cases used by SlotDifusserAirThrowDataDTO.TipoVena. Every member's
 * Description matches its name, and ToDescriptionStringSlotDiffuser returns that text. Values
 * follow declaration order from 0 to 14 across the fifteen members.
 */
using System.ComponentModel;

namespace BELVOVIA.Calculators.ImgAirThrow.Enums
{
    public enum AirThrowSlotDiffuser
    {
        /// <summary>
        /// Value 0, so a SlotDifusserAirThrowDataDTO whose TipoVena is never set holds this member.
        /// </summary>
        [Description("Lineal_Techo_V_SI_1_X_Y_C")]
        Lineal_Techo_V_SI_1_X_Y_C,
        [Description("Lineal_Techo_V_SI_1_X_Y_F")]
        Lineal_Techo_V_SI_1_X_Y_F,
        [Description("Lineal_Techo_V_SI_1_X_YH_C")]
        Lineal_Techo_V_SI_1_X_YH_C,
        [Description("Lineal_Techo_B_SI_1_Xkr")]
        Lineal_Techo_B_SI_1_Xkr,
        [Description("Lineal_Techo_B_SI_2_X")]
        Lineal_Techo_B_SI_2_X,
        [Description("Lineal_Techo_B_SI_1_X")]
        Lineal_Techo_B_SI_1_X,
        [Description("Lineal_Techo_D_SI_1_X")]
        Lineal_Techo_D_SI_1_X,
        [Description("Lineal_Techo_D_SI_1_Xkr")]
        Lineal_Techo_D_SI_1_Xkr,
        [Description("Lineal_Techo_D_SI_2_X")]
        Lineal_Techo_D_SI_2_X,
        [Description("Lineal_Techo_L_SI_1_X")]
        Lineal_Techo_L_SI_1_X,
        [Description("Lineal_Techo_L_SI_1_Xkr")]
        Lineal_Techo_L_SI_1_Xkr,
        [Description("Lineal_Techo_R_SI_1_X")]
        Lineal_Techo_R_SI_1_X,
        [Description("Lineal_Techo_R_SI_1_Xkr")]
        Lineal_Techo_R_SI_1_Xkr,
        /// <summary>
        /// From here on the members start with Lineal_Pared rather than Lineal_Techo, and they take
        /// values 13 and 14.
        /// </summary>
        [Description("Lineal_Pared_X_SI_1_X")]
        Lineal_Pared_X_SI_1_X,
        [Description("Lineal_Pared_X_SI_1_Xkr")]
        Lineal_Pared_X_SI_1_Xkr,
    }
}
