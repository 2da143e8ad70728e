/*
 * Enumerates 18 catalogue resource identifiers, each set explicitly to a consecutive value from 0
 * to 17, so stored or cast integers depend on these numbers staying fixed.
 */
namespace BELVOVIA.Reports.Enums
{
    public enum eResourceCatalogo
    {
        ProyectoA = 0,
        ProyectoB = 1,
        ProyectoTec = 2,
        ListadoDif = 3,
        ListadoRej = 4,
        ListadoVal = 5,
        ListadoComp = 6,
        ListadoObt = 7,
        ListadoReg = 8,
        ListadoSd = 9,
        ListadoNbs = 10,
        ListadoAqs = 11,
        ListadoCnv = 12,
        ListadoCnva = 13,
        ListadoCtt = 14,
        ListadoCsl = 15,
        ListadoFil = 16,
        ListadoAdx = 17
    }
}
