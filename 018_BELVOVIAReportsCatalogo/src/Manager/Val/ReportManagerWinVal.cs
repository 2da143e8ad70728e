/*
 * Converts a raw DataTable into report rows and report parameters for this report kind, guided by
 * a column list whose entries are arrays: element 0 is the name after renaming, element 1 is the
 * source column name and element 2 is the format text. LimpiaTabla and CreaParametros both start
 * by keeping the listed source columns that exist in dt, in list order, copying every row and
 * renaming each column to its element 0. LimpiaTabla then turns each row into a ListadoValDTO,
 * filling Field01, Field02 and so on by position through reflection. CreaParametros instead
 * records the field count and any per-field format strings in the caller's dictionary.
 */
using BELVOVIA.Reports.Win;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;

namespace BELVOVIA.Reports.Catalogo.Manager.Val
{
    /// <summary>
    /// Report manager for this report kind; it only narrows CreateReport's return type.
    /// </summary>
    public class ReportManagerWinVal : ReportManagerWin, IReportManagerWinVal
    {
        public ReportManagerWinVal() { }
        /// <summary>
        /// Left empty: this report adds no configuration steps.
        /// </summary>
        public override void Config()
        {

        }

        /// <summary>
        /// Calls the base CreateReport and returns this instance as ReportManagerWinVal so calls
        /// can chain; the method hides the base one, so it runs only through a reference of this
        /// type.
        /// </summary>
        public new ReportManagerWinVal CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }

    /// <summary>
    /// Stateless helpers producing the row list and the parameter dictionary for this report.
    /// </summary>
    public static class ReportManagerWindValConfiguration
    {
        /// <summary>
        /// Returns one DTO per row of dt, or null when none of the listed source columns is in dt;
        /// every entry of columns needs at least three elements, since element 2 is read when the
        /// entries are rebuilt below.
        /// </summary>
        public static List<DTO.Val.ListadoValDTO> LimpiaTabla(DataTable dt, ArrayList columns)
        {
            DataTable resultTable = new DataTable();
            var columnArray = new string[columns.Count];
            var cont = 0;
            // Gathers element 1, the source column name, of each entry in list order.
            foreach (Array valor in columns)
            {
                columnArray[cont] = valor.GetValue(1).ToString();
                cont++;
            }

            foreach (var item in columnArray)
            {
                // Skips names dt lacks, so the projected table holds only columns that exist;
                // listing the same source name twice makes the DataTable reject the second add.
                if (dt.Columns[item] != null)
                {
                    resultTable.Columns.Add(new DataColumn(item, dt.Columns[item].DataType));
                }
            }

            if (resultTable.Columns.Count > 0)
            {
                // Copies each row using source names, which still match because renaming happens
                // afterwards.
                foreach (DataRow dr in dt.Rows)
                {
                    DataRow newRow = resultTable.NewRow();
                    foreach (DataColumn col in resultTable.Columns)
                    {
                        newRow[col.ColumnName] = dr[col.ColumnName];
                    }
                    resultTable.Rows.Add(newRow);
                }

                // Renames each column whose current name equals element 1, ignoring case, to
                // element 0; e.g. {"campo2","fecha",""} turns "fecha" into "campo2".
                foreach (Array valor in columns)
                {
                    foreach (DataColumn col in resultTable.Columns)
                    {
                        if (col.ColumnName.ToUpper().Equals(valor.GetValue(1).ToString().ToUpper()))
                        {
                            col.ColumnName = valor.GetValue(0).ToString();
                        }
                    }
                }
                //recorrer tabla y insertar las filas en el listado
                {
                    // Number of kept columns, which is also the number of Field properties set per
                    // DTO.
                    var total_rows = resultTable.Columns.Count;
                    {
                        //Se crea el listado 
                        List<DTO.Val.ListadoValDTO> listado = new List<DTO.Val.ListadoValDTO>();
                        //Se llena el listado
                        foreach (DataRow dr in resultTable.Rows)
                        {
                            DTO.Val.ListadoValDTO objRow = new DTO.Val.ListadoValDTO();
                            for (int i = 0; i < total_rows; i++)
                            {
                                var objType = typeof(DTO.Val.ListadoValDTO);
                                // Builds "Field" plus a two-digit position: i = 0 gives "Field01",
                                // i = 11 gives "Field12"; a kept column with no matching property
                                // makes GetProperty return null and the SetValue call on it
                                // throws.
                                var propertyInfo = objType.GetProperty("Field" + (i + 1).ToString().PadLeft(2, '0'));
                                // Every value is stored as its string form, with DBNull becoming
                                // an empty string.
                                propertyInfo.SetValue(objRow, dr[i].ToString());
                            }
                            listado.Add(objRow);
                        }
                        // Turns the list entries into columnaReport objects; the following loop
                        // matches each kept column to its entry by new name, and First throws if
                        // none matches.
                        List<columnaReport> colAux = new List<columnaReport>();
                        foreach (Array valor in columns)
                        {
                            colAux.Add(new columnaReport()
                            {
                                campo1 = valor.GetValue(0).ToString(),
                                campo2 = valor.GetValue(1).ToString(),
                                campo3 = valor.GetValue(2).ToString()
                            });
                        }

                        for (int i = 0; i < total_rows; i++)
                        {
                            var col = colAux.Where(o => o.campo1.Equals(resultTable.Columns[i].ColumnName)).First();
                        }
                        return listado;
                    }
                }

            }
            // Reached only when no listed source column was found in dt.
            return null;
        }

        /// <summary>
        /// Adds the report's layout parameters to parametros and returns that dictionary, or null
        /// when no listed source column exists in dt; Dictionary.Add throws if any key it adds is
        /// already there, so the caller must pass a dictionary without them.
        /// </summary>
        public static Dictionary<string, string> CreaParametros(DataTable dt, ArrayList columns, Dictionary<string, string> parametros)
        {
            // Repeats LimpiaTabla's projection and renaming so parameter positions match the Field
            // positions it fills.
            DataTable resultTable = new DataTable();
            var columnArray = new string[columns.Count];
            var cont = 0;
            foreach (Array valor in columns)
            {
                columnArray[cont] = valor.GetValue(1).ToString();
                cont++;
            }
            foreach (var item in columnArray)
            {
                if (dt.Columns[item] != null)
                {
                    resultTable.Columns.Add(new DataColumn(item, dt.Columns[item].DataType));
                }
            }

            if (resultTable.Columns.Count > 0)
            {
                foreach (DataRow dr in dt.Rows)
                {
                    DataRow newRow = resultTable.NewRow();
                    foreach (DataColumn col in resultTable.Columns)
                    {
                        newRow[col.ColumnName] = dr[col.ColumnName];
                    }
                    resultTable.Rows.Add(newRow);
                }

                foreach (Array valor in columns)
                {
                    foreach (DataColumn col in resultTable.Columns)
                    {
                        if (col.ColumnName.ToUpper().Equals(valor.GetValue(1).ToString().ToUpper()))
                        {
                            col.ColumnName = valor.GetValue(0).ToString();
                        }
                    }
                }

                {
                    var total_rows = resultTable.Columns.Count;
                    // Stores the kept column count plus one, e.g. five kept columns give
                    // "NumeroCampos" = "6".
                    parametros.Add("NumeroCampos", (total_rows + 1).ToString());
                    {

                        List<columnaReport> colAux = new List<columnaReport>();
                        foreach (Array valor in columns)
                        {
                            colAux.Add(new columnaReport()
                            {
                                campo1 = valor.GetValue(0).ToString(),
                                campo2 = valor.GetValue(1).ToString(),
                                campo3 = valor.GetValue(2).ToString()
                            });
                        }
                        // Walks the kept columns in order, taking the format from the entry whose
                        // element 0 matches each new name.
                        for (int i = 0; i < total_rows; i++)
                        {
                            /*Validar que el campo exista en el listado de columnas*/
                            string requiereFormato = colAux.Where(o => o.campo1.Equals(resultTable.Columns[i].ColumnName)).First().campo3;
                            // Only a non-empty element 2 is added, under "tField" plus the
                            // two-digit position, e.g. i = 2 gives "tField03".
                            if (!string.IsNullOrEmpty(requiereFormato))
                            {
                                parametros.Add(string.Format("tField{0:00}", (i + 1)), requiereFormato);
                            }
                            var col = colAux.Where(o => o.campo1.Equals(resultTable.Columns[i].ColumnName)).FirstOrDefault();
                            // Derives a companion name by replacing "campo" with "texto" and
                            // appending "1", so "campo4" looks for "texto41"; if that entry
                            // exists, its element 2 is stored under "mField" plus the position,
                            // even when empty.
                            var colTexto = colAux.Where(o => o.campo1.Equals(String.Format("{0}{1}", col.campo1.Replace("campo", "texto"), "1"))).FirstOrDefault();
                            if (colTexto != null)
                            {
                                parametros.Add(string.Format("mField{0:00}", (i + 1)), colTexto.campo3);
                            }
                        }
                        return parametros;
                    }
                }

            }
            return null;
        }
    }

    /// <summary>
    /// Holds one column-list entry: campo1 is element 0 (name after renaming), campo2 is element 1
    /// (source name), campo3 is element 2 (format text).
    /// </summary>
    public class columnaReport
    {
        public string campo1 { get; set; }
        public string campo2 { get; set; }
        public string campo3 { get; set; }
    }
}
