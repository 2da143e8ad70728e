namespace BELVOVIA.Reports.Options
{
    using BELVOVIA.Reports.Enums;
    using System.Collections.Generic;

    /// <summary>
    /// 
    /// </summary>
    public static class ReportManagerOptionsCatalogo
    {
        /// <summary>
        /// 
        /// </summary>
        private static Dictionary<eAssembly, string> _Assembly = new Dictionary<eAssembly, string>()
        {
            { eAssembly.ReportingCatalogoV001, "BELVOVIA.Reports.Catalogo, Version = 2019.12.4.1, Culture = neutral, PublicKeyToken = null"
            },
            { eAssembly.ReportingWebV002, "TODO"
            }
        };

        /// <summary>
        /// 
        /// </summary>
        public static Dictionary<eAssembly, string> Assembly => _Assembly;

        /// <summary>
        /// 
        /// </summary>
        private static Dictionary<eResourceCatalogo, string> _Resource = new Dictionary<eResourceCatalogo, string>()
        {
            { eResourceCatalogo.ProyectoA,
              "BELVOVIA.Reports.Catalogo.Report.Proyecto.ProyectoAReport.rdlc"
            },
            { eResourceCatalogo.ProyectoB,
              "BELVOVIA.Reports.Catalogo.Report.Proyecto.ProyectoBReport.rdlc"
            },{ eResourceCatalogo.ProyectoTec,
              "BELVOVIA.Reports.Catalogo.Report.Proyecto.ProyectoTecReport.rdlc"
            },{ eResourceCatalogo.ListadoDif,
              "BELVOVIA.Reports.Catalogo.Report.DifRejVal.ListadoDifReport.rdlc"
            },{ eResourceCatalogo.ListadoRej,
              "BELVOVIA.Reports.Catalogo.Report.DifRejVal.ListadoRejReport.rdlc"
            },{ eResourceCatalogo.ListadoVal,
              "BELVOVIA.Reports.Catalogo.Report.DifRejVal.ListadoValReport.rdlc"
            },{ eResourceCatalogo.ListadoComp,
              "BELVOVIA.Reports.Catalogo.Report.Comp.ListadoCompReport.rdlc"
            },{ eResourceCatalogo.ListadoObt,
              "BELVOVIA.Reports.Catalogo.Report.Obt.ListadoObtReport.rdlc"
            },{ eResourceCatalogo.ListadoReg,
              "BELVOVIA.Reports.Catalogo.Report.Reg.ListadoRegReport.rdlc"
            },{ eResourceCatalogo.ListadoSd,
              "BELVOVIA.Reports.Catalogo.Report.Sd.ListadoSdReport.rdlc"
            },{ eResourceCatalogo.ListadoNbs,
              "BELVOVIA.Reports.Catalogo.Report.Lw.Nbs.ListadoNbsReport.rdlc"
            },{ eResourceCatalogo.ListadoAqs,
              "BELVOVIA.Reports.Catalogo.Report.Lw.Aqs.ListadoAqsReport.rdlc"
            },{ eResourceCatalogo.ListadoCnv,
              "BELVOVIA.Reports.Catalogo.Report.Lw.Cnv.ListadoCnvReport.rdlc"
            },{ eResourceCatalogo.ListadoCnva,
              "BELVOVIA.Reports.Catalogo.Report.Lw.Cnva.ListadoCnvaReport.rdlc"
            },{ eResourceCatalogo.ListadoCtt,
              "BELVOVIA.Reports.Catalogo.Report.Lw.Ctt.ListadoCttReport.rdlc"
            },{ eResourceCatalogo.ListadoCsl,
              "BELVOVIA.Reports.Catalogo.Report.Lw.Csl.ListadoCslReport.rdlc"
            },{ eResourceCatalogo.ListadoAdx,
              "BELVOVIA.Reports.Catalogo.Report.Audix.ListadoAdxReport.rdlc"
            }
        };

        /// <summary>
        /// 
        /// </summary>
        public static Dictionary<eResourceCatalogo, string> Resource => _Resource;
    }

    /// <summary>
    /// 
    /// </summary>
    public static class ReportManagerOptions
    {
        /// <summary>
        /// 
        /// </summary>
        private static Dictionary<eAssembly, string> _Assembly = new Dictionary<eAssembly, string>()
        {
            { eAssembly.ReportingWebV001, "BELVOVIA.Reports.Products, Version = 2019.6.1.8, Culture = neutral, PublicKeyToken = null"
            },
            { eAssembly.ReportingWebV002, "TODO"
            }
        };

        /// <summary>
        /// 
        /// </summary>
        public static Dictionary<eAssembly, string> Assmebly => _Assembly;

        /// <summary>
        /// 
        /// </summary>
        private static Dictionary<eResource, string> _Resource = new Dictionary<eResource, string>()
        {
            { eResource.Git,
              "BELVOVIA.Reports.Products.Report.GIT.rejillaReport.rdlc"
            },
            { eResource.Dif,
              "BELVOVIA.Reports.Products.Report.DIF.difusorReport.rdlc"
            },
            { eResource.LW_CNVA,
              "BELVOVIA.Reports.Products.Report.LW.cnvaReport.rdlc"
            },
            { eResource.LW_CNVAOP,
              "BELVOVIA.Reports.Products.Report.LW.cnvaOnePageReport.rdlc"
            },
            { eResource.LW_CNV,
              "BELVOVIA.Reports.Products.Report.LW.cnvReport.rdlc"
            },
            { eResource.LW_AQUARIS,
              "BELVOVIA.Reports.Products.Report.LW.aquarisReport.rdlc"
            },
            { eResource.LW_AQUARISCURVE,
              "BELVOVIA.Reports.Products.Report.LW.aquarisCurveReport.rdlc"
            },
            { eResource.LW_NBS,
              "BELVOVIA.Reports.Products.Report.LW.nbsReport.rdlc"
            },
            { eResource.LW_NBSCURVE,
              "BELVOVIA.Reports.Products.Report.LW.nbsCurveReport.rdlc"
            },
            { eResource.LW_CULTRASL,
              "BELVOVIA.Reports.Products.Report.LW.cultraslReport.rdlc"
            },
            { eResource.LW_CTT,
              "BELVOVIA.Reports.Products.Report.LW.cttReport.rdlc"
            },
            { eResource.LW_D601,
              "BELVOVIA.Reports.Products.Report.LW.disa601Report.rdlc"
            },
            { eResource.Vr,
              "BELVOVIA.Reports.Products.Report.VR.reguladorReport.rdlc"
            },
            { eResource.VrPianoKS,
              "BELVOVIA.Reports.Products.Report.VR.reguladorPKSReport.rdlc"
            },
            { eResource.Bk,
              "BELVOVIA.Reports.Products.Report.BK.compuertaReport.rdlc"
            },
            { eResource.Sd,
              "BELVOVIA.Reports.Products.Report.SD.silenciadorReport.rdlc"
            },
            { eResource.Mino,
              "BELVOVIA.Reports.Products.Report.MINO.minoReport.rdlc"
            },
            { eResource.Combi,
              "BELVOVIA.Reports.Products.Report.COMBI.combiReport.rdlc"
            },
            { eResource.CombiNew,
              "BELVOVIA.Reports.Products.Report.COMBI.combiNewReport.rdlc"
            },
            { eResource.Cla,
              "BELVOVIA.Reports.Products.Report.CLA.clapetaReport.rdlc"
            },
            { eResource.Fil,
              "BELVOVIA.Reports.Products.Report.FIL.filReport.rdlc"
            },
            { eResource.DifAudix,
              "BELVOVIA.Reports.Products.Report.DIF.difusorAudixReport.rdlc"
            },
            { eResource.Valvulas,
              "BELVOVIA.Reports.Products.Report.VALVULAS.valvulaReport.rdlc"
            }
        };

        /// <summary>
        /// 
        /// </summary>
        public static Dictionary<eResource, string> Resource => _Resource;
    }
}
