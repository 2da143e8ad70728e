/*
 * Projects a raw DataTable into report rows and parameters for this report kind, guided by a
 * column list of arrays: element 0 is the name after renaming, element 1 is the source column name
 * and element 2 is the format text. LimpiaTabla and CreaParametros each build a table holding only
 * the listed source columns found in dt, in list order. Each copies all rows and renames every
 * column to its element 0. Both count only the renamed columns whose names contain "campo".
 * LimpiaTabla fills that many leading Field properties per DTO and then reads fixed named columns
 * into the DTO's other properties, while CreaParametros writes the count and per-field formats
 * into the caller's dictionary.
 */
using BELVOVIA.Reports.Win;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;

namespace BELVOVIA.Reports.Catalogo.Manager.Sd
{
    /// <summary>
    /// Report manager for this report kind, with no configuration of its own.
    /// </summary>
    public class ReportManagerWinSd : ReportManagerWin, IReportManagerWinSd
    {
        public ReportManagerWinSd() { }
        public override void Config()
        {

        }

        /// <summary>
        /// Runs the base CreateReport and returns this instance typed as ReportManagerWinSd for
        /// chaining; because it hides rather than overrides, a base-typed reference calls the base
        /// method.
        /// </summary>
        public new ReportManagerWinSd CreateReport()
        {
            base.CreateReport();
            return this;
        }
    }

    public static class ReportManagerWinSdConfiguration
    {
        /// <summary>
        /// Returns one ListadoSdDTO per row of dt, or null when no listed source column exists in
        /// dt. Besides the Field columns, the projected table must contain, after renaming, every
        /// f-column read below plus dbari, pori, dbaInter, dbaStr and dbares, since reading a
        /// missing column from a DataRow throws.
        /// </summary>
        public static List<DTO.Sd.ListadoSdDTO> LimpiaTabla(DataTable dt, ArrayList columns)
        {
            DataTable resultTable = new DataTable();
            var columnArray = new string[columns.Count];
            var cont = 0;
            foreach (Array valor in columns)
            {
                columnArray[cont] = valor.GetValue(1).ToString();
                cont++;
            }
            // Listed source names absent from dt are dropped, so later positions refer to the kept
            // columns only.
            foreach (var item in columnArray)
            {
                if (dt.Columns[item] != null)
                { 
                    resultTable.Columns.Add(new DataColumn(item, dt.Columns[item].DataType));
                }
            }

            if (resultTable.Columns.Count > 0)
            {
                // Copies each row by source column name while the projected columns still carry
                // those names.
                foreach (DataRow dr in dt.Rows)
                {
                    DataRow newRow = resultTable.NewRow();
                    foreach (DataColumn col in resultTable.Columns)
                    {
                        newRow[col.ColumnName] = dr[col.ColumnName];
                    }
                    resultTable.Rows.Add(newRow);
                }

                // Matches element 1 case-insensitively and renames the column to element 0, so the
                // f-columns and summary columns below are read by their element 0 names.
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
                    // Counts renamed columns containing "campo", e.g. campo1, campo2 and f63ri
                    // give 2; the count is positional, so Field01 and Field02 take the first two
                    // columns whatever their names, and they are the campo columns only when those
                    // come first in the list.
                    var total_rows = 0;
                    foreach (DataColumn col in resultTable.Columns)
                    {
                        if (col.ColumnName.Contains("campo"))
                        {
                            total_rows += 1;
                        }
                    }
                    {
                        //Se crea el listado 
                        List<DTO.Sd.ListadoSdDTO> listado = new List<DTO.Sd.ListadoSdDTO>();
                        //Se llena el listado
                        foreach (DataRow dr in resultTable.Rows)
                        {
                            DTO.Sd.ListadoSdDTO objRow = new DTO.Sd.ListadoSdDTO();
                            for (int i = 0; i < total_rows; i++)
                            {
                                var objType = typeof(DTO.Sd.ListadoSdDTO);
                                // Position i maps to FieldNN with two digits, i = 0 giving
                                // "Field01"; a null cell becomes an empty string.
                                var propertyInfo = objType.GetProperty("Field" + (i + 1).ToString().PadLeft(2, '0'));
                                propertyInfo.SetValue(objRow, dr[i].ToString());
                            }

                            // Fills 40 properties, eight values times five suffixes: column "f" +
                            // value + suffix feeds property "F" + value + suffix, e.g. column
                            // "f63ri" into property F63ri, with a null cell stored as an empty
                            // string.
                            new List<string> { "63", "125", "250", "500", "1000", "2000", "4000", "8000" }.ForEach(ruido => {
                                new List<string> { "ri", "at", "rc1", "rc2", "res" }.ForEach(tipo => {
                                    objRow.GetType().GetProperty("F"+ruido+tipo).SetValue(objRow, (!dr.IsNull("f" + ruido + tipo) ? dr["f" + ruido + tipo].ToString() : string.Empty));
                                });
                            });
                            // Five summary values read from fixed column names, each null cell
                            // stored as an empty string.
                            objRow.dbari = (!dr.IsNull("dbari") ? dr["dbari"].ToString() : string.Empty);
                            objRow.pori = (!dr.IsNull("pori") ? dr["pori"].ToString() : string.Empty);
                            objRow.DbaInter = (!dr.IsNull("dbaInter") ? dr["dbaInter"].ToString() : string.Empty);
                            objRow.DbaStr = (!dr.IsNull("dbaStr") ? dr["dbaStr"].ToString() : string.Empty);
                            objRow.dbares = (!dr.IsNull("dbares") ? dr["dbares"].ToString() : string.Empty);

                            listado.Add(objRow);
                        }
                        return listado;
                    }
                }

            }
            // Reached only when none of the listed source columns was found in dt.
            return null;
        }

        /// <summary>
        /// Adds layout parameters to parametros and returns the same dictionary, or null when no
        /// listed source column exists in dt; no key it adds may already be present, since
        /// Dictionary.Add throws on duplicates.
        /// </summary>
        public static Dictionary<string, string> CreaParametros(DataTable dt, ArrayList columns, Dictionary<string, string> parametros)
        {
            // Rebuilds the same projected, renamed table as LimpiaTabla so that positions and
            // names line up with the rows it produces.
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
                    // Only renamed columns containing "campo" count, so the f-columns and summary
                    // columns get no format entries; e.g. two campo columns give "NumeroCampos" =
                    // "3".
                    var total_rows = 0;
                    foreach (DataColumn col in resultTable.Columns)
                    {
                        if (col.ColumnName.Contains("campo"))
                        {
                            total_rows += 1;
                        }
                    }
                    parametros.Add("NumeroCampos", (total_rows + 1).ToString());
                    {

                        List<columnaReport> colAux = new List<columnaReport>();
                        foreach (Array valor in columns)
                        {
                            // Entries with fewer than three elements carry no format.
                            if (valor.Length > 1)
                            {
                                // An entry with exactly two elements is kept, with a null campo3.
                                colAux.Add(new columnaReport()
                                {
                                    campo1 = valor.GetValue(0).ToString(),
                                    campo2 = valor.GetValue(1).ToString(),
                                    campo3 = valor.Length > 2 ? valor.GetValue(2).ToString() : null
                                });
                            }
                        }
                        // Each counted position i is matched to the entry whose element 0 equals
                        // that column's new name; First throws if none does.
                        for (int i = 0; i < total_rows; i++)
                        {
                            /*Validar que el campo exista en el listado de columnas*/
                            string requiereFormato = colAux.Where(o => o.campo1.Equals(resultTable.Columns[i].ColumnName)).First().campo3;
                            // Null or empty formats are skipped; otherwise the key is "tField"
                            // plus two digits, e.g. i = 1 gives "tField02".
                            if (!string.IsNullOrEmpty(requiereFormato))
                            {
                                parametros.Add(string.Format("tField{0:00}", (i + 1)), requiereFormato);
                            }
                            var col = colAux.Where(o => o.campo1.Equals(resultTable.Columns[i].ColumnName)).FirstOrDefault();
                            // Companion lookup: "campo" becomes "texto" and "1" is appended, so
                            // "campo3" looks for "texto31"; "mField" plus the position is added
                            // only when that entry exists and has a third element.
                            var colTexto = colAux.Where(o => o.campo1.Equals(String.Format("{0}{1}", col.campo1.Replace("campo", "texto"), "1"))).FirstOrDefault();
                            if (colTexto != null && colTexto.campo3 != null)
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
    /// One column-list entry: campo1 holds element 0 (name after renaming), campo2 element 1
    /// (source name), campo3 element 2 (format text, or null when absent).
    /// </summary>
    public class columnaReport
    {
        public string campo1 { get; set; }
        public string campo2 { get; set; }
        public string campo3 { get; set; }
    }
}
