using Microsoft.Reporting.WebForms;
using BELVOVIA.Reports.Common;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Reflection;

namespace BELVOVIA.Reports.Web
{
    /// <summary>
    /// Web Forms contract for configuring an embedded RDLC report, feeding it parameters and data
    /// sources, and exporting it.
    /// </summary>
    public interface IReportManager
    {
        /// <summary>
        /// Path del fichero RDLC embedded como Resource. 
        ///     EN: Proyecto.ReportingWebV001.Informe.Informe.rdlc
        ///         => La carpeta de salida (output) es WebServices.Web.ReportingWebV001
        ///         => El proyecto podría ser Informe.
        ///             => Pongo el nombre del proyecto donde se encuentra el fichero cosa que no intereza en la librería
        ///         => Luego la ruta completa del RDLC.
        ///         
        /// Si es compartido el fichero almacenado en un recurso (ReportAsResource) Embedded tendrám que definir la constantes:
        ///     1) NameSpace del Proyecto Asociado, se ponga entre "##".
        ///         
        /// Ejemplo:
        ///     - El NameSpace de proyecto es 'Proyecto.WebServices.Abastecimientos':
        ///         #Proyecto.WebServices.Abastecimientos#
        /// </summary>
        string ReportAsResource { get; set; }

        /// <summary>
        /// NameSpace del Assembly donde reside el fichero de Resource
        /// </summary>
        string ReportAssembly { get; set; }

        /// <summary>
        /// Enlace del recurso donde reside el Report que se pintará en el <c>ReportViewer</c>.
        /// </summary>
        string ReportAssemblyResource { get; set; }

        /// <summary>
        /// El nombre del dataSource que este dataSet suministrará.
        /// </summary>
        string ReportDataSetName { get; set; }

        /// <summary>
        /// Conjunto de <c>ReportParameter</c> utilizados en los informes.
        /// </summary>
        ReportParameter[] ReportParameters { get; set; }

        /// <summary>
        /// Habilitar al imágenes desde fuera del contexto de la aplicación.
        /// </summary>
        bool EnableExternalImages { get; set; }

        /// <summary>
        /// Lista de los ReportDataSources que utilizará el Informe.
        /// </summary>
        List<ReportDSource> ReportDataSources { get; set; }

        /// <summary>
        /// Asinar IEnumerable al informe
        /// </summary>
        /// <typeparam name="T"></typeparam>
        /// <param name="DataSoruce"></param>
        void SetDataSource<T>(List<T> DataSoruce);

        /// <summary>
        /// Obetener el DataSource existente
        /// </summary>
        /// <typeparam name="T"></typeparam>
        /// <returns></returns>
        List<T> GetDataSource<T>();

        /// <summary>
        /// Retorna Error al renderizar ReportViewer
        /// </summary>
        /// <returns></returns>
        string DataReportResul();

        /// <summary>
        /// Retorna el informe renderizado como PDF (array de Byte)
        /// </summary>
        /// <returns></returns>
        byte[] GetPDF();


        /// <summary>
        /// Applies the configured resource, parameters and data sources before rendering, so
        /// properties should be set before it is called.
        /// </summary>
        void Config();

        /// <summary>
        /// Crear un informe.
        /// </summary>
        /// <returns></returns>
        ReportManager CreateReport();

        /// <summary>
        /// Obtener imagén de Pie de un informe para al presupuesto (Parámetros de Base de datos).
        /// </summary>
        /// <param name="assembly"></param>
        /// <param name="resourceName"></param>
        /// <param name="item"></param>
        /// <returns></returns>
        byte[] GetImageFromResource(Assembly assembly, string resourceName, string item);


        /// <summary>
        /// Convertir <c>Bitmap</c> a <c>Byte[]</c>.
        /// </summary>
        /// <param name="image"></param>
        /// <returns></returns>
        byte[] ConvertImageFromBitmap(Bitmap image);

        /// <summary>
        /// Opens the rendered file with whatever application the operating system associates with
        /// it.
        /// </summary>
        void ViewFileWithSystemDefaultApplication();
        /// <summary>
        /// Encodes the image as PNG bytes, whatever format the image was loaded from.
        /// </summary>
        byte[] ImagePngToByteArray(Image imageIn);
    }
}
