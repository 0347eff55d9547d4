/*
 * Turns a spreadsheet loaded into a DataTable into catalog articles for bulk loading.
 * procesarDataTable reads the first row as headers and maps column names to indexes. Each row then
 * goes through getArticulo to build an article, ProcesarArticuloConCatalogo to merge it with any
 * existing catalog record and rebuild its suffix string, and ValidacionNCM to check the tariff
 * code. Articles with an error status are counted in the static ArticulosErrors. obtenerPais
 * resolves country names through a mapping table and asks the user in a modal dialog when a name
 * is unknown, and transferirCatalogo saves the finished articles.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using Privenex.CargaMasiva.Net.DAL.Entities;
using Privenex.CargaMasiva.Net.DAL.DA;
using Privenex.CargaMasiva.Net.DAL;
using System.Text.RegularExpressions;

namespace Privenex.CargaMasiva.Net.BO
{
    public class ProcesoColumnas
    {
        /// <summary>
        /// Error count of the most recent procesarDataTable run. It is reset to 0 when that method
        /// starts and, being static, is shared by all callers, so read it right after the call
        /// returns.
        /// </summary>
        static int _ArticulosErrors = 0;
        public static int ArticulosErrors
        {
            get { return ProcesoColumnas._ArticulosErrors; }
            set { ProcesoColumnas._ArticulosErrors = value; }
        }

        /// <summary>
        /// Planilla must have at least one row, because Rows[0] is read as the header row and
        /// indexing an empty table throws. Any exception from obtenerPais, such as a cancelled
        /// country dialog, ends the whole run and no list is returned. validarNcm turns tariff-code
        /// checking on, and validarSufijos chooses which suffix-building path
        /// ProcesarArticuloConCatalogo takes.
        /// </summary>
        public static List<Icarticulos_vista> procesarDataTable(System.Data.DataTable Planilla, string idCatalogo , bool validarNcm, bool validarSufijos)
        {
            DataRow dr = Planilla.Rows[0];
            clArticuloColmnas objArticuloCol = new clArticuloColmnas();


            //evaluar los campos del datatable
            for (int i = 0; ((dr.Table.Columns.Count - 1) >= i); i++)
            {
                // Header matching is exact and case-sensitive, and an unknown header is ignored.
                // For single-index fields a repeated header keeps the last index, while
                // IdArticulo_Anexo and Anexo_Descripcion collect every column that carries that
                // header.
                string col = dr[i].ToString();
                
                switch (col)

                {
                    case "IdArticulo":
                        objArticuloCol.IdArticulo = i;
                        break;

                    case "IdArticulo_Anexo":
                        objArticuloCol.IdArticulo_Anexo.Add(i);
                        break;
                    
                    case "Descripcion":
                        objArticuloCol.Descripcion = i;
                        break;
                        
                    case "Descripcion_Maria":
                        objArticuloCol.Descripcion_Maria = i;
                        break;

                    case "Anexo_Descripcion":
                        objArticuloCol.Anexo_Descripcion.Add(i);
                        break;
                        
                     case "NCM":
                        objArticuloCol.NCM = i;
                        break;
                                                
                     case "Kilo_Unitario":
                        objArticuloCol.Kilo_Unitario = i;
                        break;
                        
                     case "Pais_Origen":
                        objArticuloCol.Pais_Origen = i;
                        break;
                        
                     case "MARCA":
                        objArticuloCol.MARCA = i;
                        break;
                        
                      case "Modelo":
                        objArticuloCol.Modelo = i;
                        break;
                        
                      case "Cantidad":
                        objArticuloCol.Cantidad = i;
                        break;
    
                       case "FobTotal":
                        objArticuloCol.FobTotal = i;
                        break;
                                                
                       case "unidad_codigo":
                        // This field and sufijos store the column index as text and are read back
                        // with Int32.Parse in getArticulo. For these two fields, null rather than
                        // -1 means the column was not found.
                        objArticuloCol.unidad_codigo = i.ToString();
                        break;
    
                       case "sufijos":
                        objArticuloCol.sufijos = i.ToString();
                        break;
                        
                       case "EstadoMercaderia":
                        objArticuloCol.EstadoMercaderia = i;
                        break;
                        
                       case "observacion1":
                        objArticuloCol.Observacion1 = i;
                        break;

                       case "observacion2":
                        objArticuloCol.Observacion2 = i;
                        break;

                        case "observacion3":
                        objArticuloCol.Observacion3 = i;
                        break;
                        
                        case "observacion4":
                        objArticuloCol.Observacion4 = i;
                        break;
                        
                        case "observacion5":
                        objArticuloCol.Observacion5 = i;
                        break;
                      
                        case "observacion6":
                        objArticuloCol.Observacion6 = i;
                        break;
                      
                        case "observacion7":
                        objArticuloCol.Observacion7 = i;
                        break;
                      
                        case "observacion8":
                        objArticuloCol.Observacion8 = i;
                        break;
                      
                        case "observacion9":
                        objArticuloCol.Observacion9 = i;
                        break;
                                                
                        case "CODIGOEAN":
                        objArticuloCol.CODIGOEAN = i;
                        break;              
            
                       case "sufijosparcial":
                        objArticuloCol.sufijosParcial = i;
                        break;                 
                    
                }
            }
            
            //validar mas de un campo seleccionado 
            if (!validarColumnasSeleccionadas(objArticuloCol))
            {
                // Thrown before any data row is processed, so a bad header produces no partial
                // result.
                throw new Exception("Debe seleccionar como minimo la columna IDARTICULO mas otra columna");
            }
                        
            List<Icarticulos_vista> listArticulosRegistrados = new List<Icarticulos_vista>();
            // Reset before the loop so the count reflects only this sheet.
            _ArticulosErrors = 0;
            // The header row is part of this loop. getArticulo returns null for it because its
            // IdArticulo cell holds the header text itself.
            foreach (DataRow objArticuloDr in Planilla.Rows)
            {
                catarticulos objArticulo = new catarticulos();
                string sufijosParcial;
                objArticulo = getArticulo(objArticuloCol, objArticuloDr, idCatalogo, out sufijosParcial);
                if (objArticulo != null)
                {
                    if (objArticulo.IDARTICULO != "" && objArticulo.IDARTICULO != "IdArticulo")
                    {

                        // Merging happens before the tariff check. The NCM validated below is
                        // therefore the value left after sheet data has overridden the catalog
                        // value.
                        objArticulo = ProcesarArticuloConCatalogo(objArticulo, objArticuloCol, idCatalogo, validarSufijos, sufijosParcial);
                        if (objArticulo.ncm != "" && objArticulo.ncm != null)
                        {
                            if (validarNcm)
                            {
                                string ncmCompleto = "";
                                
                                // Everything except digits and dots is removed, so "1234 56-78
                                // 901" becomes "12345678901", which is 11 characters long and goes
                                // to the 11-character layout in ValidacionNCM.
                                objArticulo.ncm = Regex.Replace(objArticulo.ncm, @"[^\d.]", "");
                                
                                // On success the dotted full form returned by ValidacionNCM
                                // replaces the cleaned value. On failure the article stays in the
                                // list but is marked as an error.
                                if (ValidacionNCM.Validar(objArticulo.ncm, ref ncmCompleto))
                                {
                                    objArticulo.ncm = ncmCompleto;
                                }
                                else {
                                    objArticulo.Estado_proceso = "ERROR NCM Invalido";
                                    objArticulo.estado = "ERROR";
                                }
                            }
                        }
                        else
                        {
                            // Only an article with no NCM is set to OK here. One whose NCM passes,
                            // or is not checked, keeps whatever Estado_proceso it already had.
                            objArticulo.Estado_proceso = "OK";
                            objArticulo.estado = "OK";
                        }

                        // Only a non-empty status other than OK counts as an error, so an article
                        // whose status was never set is not counted.
                        if (objArticulo.Estado_proceso != "OK" &&
                            objArticulo.Estado_proceso != "" &&
                            objArticulo.Estado_proceso != null)
                            _ArticulosErrors++;

                        listArticulosRegistrados.Add(objArticulo);

                    }
                }

            }

            return listArticulosRegistrados;

        }

 

        /// <summary>
        /// Returns every catalog row the data layer's selectAll yields.
        /// </summary>
        public static List<catalogo> getCatalogos()
        {
            DAL.DA.catalogoDA objDA = DAL.SqlFactoryDA.getcatalogoDA();
            catalogo obj = new catalogo();
            return objDA.selectAll();
        }

        /// <summary>
        /// Builds one article from a row using the indexes found in the header. It returns null
        /// when the column selection is invalid or the row has no usable IdArticulo, which covers
        /// blank rows and the header row. sufijosParcial is passed back separately and not stored
        /// on the article.
        /// </summary>
        private static catarticulos getArticulo(clArticuloColmnas columnasSeleccionadas, DataRow objArticuloDr, string idcatalogo, out string sufijosParcial)
        {
            sufijosParcial = "";
            //validar columnas seleccionadas 
            if (!validarColumnasSeleccionadas(columnasSeleccionadas))
            {
                return null;
            }

            catarticulos art = new catarticulos();

            art.IdCatalogo = idcatalogo;
            // A DBNull cell becomes an empty string through ToString, so blank cells are rejected
            // by the next check.
            art.IDARTICULO = objArticuloDr[columnasSeleccionadas.IdArticulo].ToString();

            if (art.IDARTICULO == null || art.IDARTICULO == "" || art.IDARTICULO == "IdArticulo")
            {
                return null;
            }
               
            //Mapear Id_Articulo Anexo
            if (columnasSeleccionadas.IdArticulo_Anexo.Count > 0)
            {
                // Each extra id column becomes its own child record, tied to the catalog and the
                // article id, in column order.
                foreach (int idarticulo_anexo in columnasSeleccionadas.IdArticulo_Anexo)
                {
                    IdArticulo_Anexos objIdAnexo = new IdArticulo_Anexos();
                    objIdAnexo.IdCatalogo = art.IdCatalogo;
                    objIdAnexo.IdArticulo = art.IDARTICULO;
                    objIdAnexo.IdArticulo_Anexo = objArticuloDr[idarticulo_anexo].ToString();

                    art.IdArticulos_Anexos.Add(objIdAnexo);
                }
            }

            //Mapear Descripcion
            if (columnasSeleccionadas.Descripcion > -1)
                art.descripcion = objArticuloDr[columnasSeleccionadas.Descripcion].ToString();

            //Mapear Descripcion Maria
            if (columnasSeleccionadas.Descripcion_Maria> -1)
                art.Descripcion_Maria = objArticuloDr[columnasSeleccionadas.Descripcion_Maria].ToString();

            //Mapear Descripcion Anexo
            if (columnasSeleccionadas.Anexo_Descripcion.Count > 0)
            {
                foreach (int desc_anexo in columnasSeleccionadas.Anexo_Descripcion)
                {
                    Desripcion_Anexo objDescAnexo = new Desripcion_Anexo();
                    objDescAnexo.IdCatalogo = art.IdCatalogo;
                    objDescAnexo.IdArticulo = art.IDARTICULO;
                    objDescAnexo.Descripcion_Anexo = objArticuloDr[desc_anexo].ToString();
                    art.Descripciones_Anexos.Add(objDescAnexo);
                }
            }

            //Mapear NCM
            if (columnasSeleccionadas.NCM > -1)
                art.ncm = objArticuloDr[columnasSeleccionadas.NCM].ToString();
            
            //Mapear MODELO
            if (columnasSeleccionadas.Modelo > -1)
                art.Modelo = objArticuloDr[columnasSeleccionadas.Modelo].ToString();


            //Mapear Cantidad
            if (columnasSeleccionadas.Cantidad > -1)
            {
                double cant;
                // A value that does not parse in the current culture becomes 0 instead of failing
                // the row. FOB below follows the same rule.
                if (double.TryParse(objArticuloDr[columnasSeleccionadas.Cantidad].ToString(), out cant))
                    art.Cantidad = cant;
                else art.Cantidad = 0;
            }

            //Mapear FobTotal
            if (columnasSeleccionadas.FobTotal > -1)
            {
                double fob;
                if (double.TryParse(objArticuloDr[columnasSeleccionadas.FobTotal].ToString(), out fob))
                    art.FOB = fob;
                else art.FOB = 0;
            }

            //Mapear KilosNetoUnitario
            if (columnasSeleccionadas.Kilo_Unitario > -1)
            {
                string dato = objArticuloDr[columnasSeleccionadas.Kilo_Unitario].ToString();
                
                double kilos;
                if (double.TryParse(objArticuloDr[columnasSeleccionadas.Kilo_Unitario].ToString(), out kilos))
                    art.ArtKgUnitario = Convert.ToDouble(objArticuloDr[columnasSeleccionadas.Kilo_Unitario]);
                else art.ArtKgUnitario = 0;
            }

            //Mapear Pais
            if (columnasSeleccionadas.Pais_Origen > -1)
            {
                // May open a modal dialog, and throws if the user cancels it, which aborts the
                // whole sheet.
                art.IdPais = obtenerPais(objArticuloDr[columnasSeleccionadas.Pais_Origen].ToString());
            }

            //Mapear Marca
            if (columnasSeleccionadas.MARCA > -1)
                art.MARCA = objArticuloDr[columnasSeleccionadas.MARCA].ToString();

            //Mapear Unidad
            if (columnasSeleccionadas.unidad_codigo != null)
                art.IdUnidad = objArticuloDr[Int32.Parse(columnasSeleccionadas.unidad_codigo)].ToString();


            //Mapear Sufijos
            if (columnasSeleccionadas.sufijos != null)
                art.Sufijos = objArticuloDr[Int32.Parse(columnasSeleccionadas.sufijos)].ToString();


            //Mapear Observacion1
            if (columnasSeleccionadas.Observacion1 > -1)
                art.observacion1 = objArticuloDr[columnasSeleccionadas.Observacion1].ToString();

            //Mapear Observacion2
            if (columnasSeleccionadas.Observacion2 > -1)
                art.observacion2 = objArticuloDr[columnasSeleccionadas.Observacion2].ToString();

            //Mapear Observacion3
            if (columnasSeleccionadas.Observacion3 > -1)
                art.observacion3 = objArticuloDr[columnasSeleccionadas.Observacion3].ToString();

            //Mapear Observacion4
            if (columnasSeleccionadas.Observacion4 > -1)
                art.observacion4 = objArticuloDr[columnasSeleccionadas.Observacion4].ToString();

            //Mapear Observacion5
            if (columnasSeleccionadas.Observacion5 > -1)
                art.observacion5 = objArticuloDr[columnasSeleccionadas.Observacion5].ToString();

            //Mapear Observacion6
            if (columnasSeleccionadas.Observacion6 > -1)
                art.observacion6 = objArticuloDr[columnasSeleccionadas.Observacion6].ToString();

            //Mapear Observacion7
            if (columnasSeleccionadas.Observacion7 > -1)
                art.observacion7 = objArticuloDr[columnasSeleccionadas.Observacion7].ToString();

            //Mapear Observacion8
            if (columnasSeleccionadas.Observacion8 > -1)
                art.observacion8 = objArticuloDr[columnasSeleccionadas.Observacion8].ToString();

            //Mapear Observacion9
            if (columnasSeleccionadas.Observacion9 > -1)
                art.observacion9 = objArticuloDr[columnasSeleccionadas.Observacion9].ToString();
         
            //Mapear ESTADO DE LA MERCADERIA
            if (columnasSeleccionadas.EstadoMercaderia > -1)
                art.EstadoMercaderia = objArticuloDr[columnasSeleccionadas.EstadoMercaderia].ToString();

            //Mapear CODIGO EAN
            if (columnasSeleccionadas.CODIGOEAN > -1)
                art.codigoean = objArticuloDr[columnasSeleccionadas.CODIGOEAN].ToString();

            //Mapear Sufijos Parciales
            if (columnasSeleccionadas.sufijosParcial > -1)
                sufijosParcial = objArticuloDr[columnasSeleccionadas.sufijosParcial].ToString();

            return art;

        }

        /// <summary>
        /// Returns false when IdArticulo was not found. Otherwise it returns true only if at least
        /// one more of the checked columns was found. Modelo, Cantidad, FobTotal, EstadoMercaderia
        /// and sufijosParcial are not checked, so a sheet with only IdArticulo and those columns is
        /// rejected.
        /// </summary>
        private static bool validarColumnasSeleccionadas(clArticuloColmnas objColumnas)
        {
            bool bandera = false;
            if (objColumnas.IdArticulo == -1)
            {
                return bandera;
            }
            
            if (objColumnas.IdArticulo_Anexo.Count > 0)
            {
                bandera = true;
            }
            if (objColumnas.Descripcion > -1)
            {
                bandera = true;
            }
            if (objColumnas.Descripcion_Maria > -1)
            {
                bandera = true;
            }
            if (objColumnas.Anexo_Descripcion.Count > 0)
            { 
                bandera = true;
            }
            if (objColumnas.NCM > -1){          
                bandera = true;
            }
            if (objColumnas.Kilo_Unitario > -1){           
                bandera = true;
            }
            if (objColumnas.unidad_codigo != null)
            {
                bandera = true;
            }
            if (objColumnas.sufijos != null)
            {
                bandera = true;
            }
            if (objColumnas.Pais_Origen > -1)
            {
                bandera = true;
            }
            if (objColumnas.MARCA > -1)
            {
                bandera = true;
            }
            
            if (objColumnas.Observacion1 > -1)
            {
                bandera = true;
            }
          
            if (objColumnas.Observacion2 > -1)
            {
                bandera = true;
            }
          
            if (objColumnas.Observacion3 > -1)
            {
                bandera = true;
            }
           
            if (objColumnas.Observacion4 > -1)
            {
                bandera = true;
            }
            
            if (objColumnas.Observacion5 > -1)
            {
                bandera = true;
            }
            
            if (objColumnas.Observacion6 > -1)
            {
                bandera = true;
            }
            
            if (objColumnas.Observacion7 > -1)
            {
                bandera = true;
            }
            
            if (objColumnas.Observacion8 > -1)
            {
                bandera = true;
            }
           
            if (objColumnas.Observacion9 > -1)
            {
                bandera = true;
            }

            if (objColumnas.CODIGOEAN > -1)
            {
                bandera = true;
            }

            return bandera;
        }

        /// <summary>
        /// Looks the article up by catalog and id. If no record is found, the sheet article itself
        /// is returned with Existe_en_Catalogo false. If a record is found, it is returned with
        /// only the selected sheet columns copied over it, so unselected columns keep their catalog
        /// values. In both cases Sufijos is then rebuilt when the result has an NCM.
        /// </summary>
        private static catarticulos ProcesarArticuloConCatalogo(catarticulos objArticulo, clArticuloColmnas objColumnas, string idCatalogo, bool validarSufijos,string sufijosParcial)
        {
            DAL.DA.catarticulosDA objDAarticulo = DAL.SqlFactoryDA.getcatarticulosDA();
            catarticulos objArticuloCatalogo = new catarticulos();

            //ASIGNAR IDCATALOGO PARA BUSQUEDA COMPOSITE
            objArticulo.IdCatalogo = idCatalogo;
            objArticuloCatalogo = objDAarticulo.selectById(objArticulo.IdCatalogo, objArticulo.IDARTICULO);

            string sufijos;
            //SI NO ENCUENTRA EN EL CATALOGO....
            if (objArticuloCatalogo == null)
            {
                // The object that was passed in is returned, so the caller's article is changed in
                // place.
                objArticuloCatalogo = objArticulo;

                //marca que el articulo no se encuentra en el catalogo
                objArticuloCatalogo.Existe_en_Catalogo = false;

                //sufijo = vacio....
                sufijos = "";

            }
            else
            {
                // The catalog's NCM and description are kept before the sheet values below
                // overwrite them, so both versions stay available.
                objArticuloCatalogo.ncm_catalogo = objArticuloCatalogo.ncm;
                objArticuloCatalogo.descripcion_catalogo = objArticuloCatalogo.descripcion;

                objArticuloCatalogo.IDARTICULO = objArticulo.IDARTICULO;
                if (objColumnas.Descripcion > -1)
                    objArticuloCatalogo.descripcion = objArticulo.descripcion;
                if (objColumnas.Descripcion_Maria > -1)
                    objArticuloCatalogo.Descripcion_Maria = objArticulo.Descripcion_Maria;
               
                if (objColumnas.Anexo_Descripcion.Count > 0)
                    objArticuloCatalogo.Descripciones_Anexos = objArticulo.Descripciones_Anexos;
                
                if (objColumnas.IdArticulo_Anexo.Count > 0)
                    objArticuloCatalogo.IdArticulos_Anexos = objArticulo.IdArticulos_Anexos;

                if (objColumnas.Kilo_Unitario > -1)
                    objArticuloCatalogo.ArtKgUnitario = objArticulo.ArtKgUnitario;

                if (objColumnas.NCM > -1)
                    objArticuloCatalogo.ncm = objArticulo.ncm;
            
                if (objColumnas.Cantidad > -1)
                    objArticuloCatalogo.Cantidad = objArticulo.Cantidad;
            
                if (objColumnas.FobTotal > -1)
                    objArticuloCatalogo.FOB = objArticulo.FOB;
            
                if (objColumnas.EstadoMercaderia > -1) {            
                    objArticuloCatalogo.EstadoMercaderia = objArticulo.EstadoMercaderia;
            
                    }
            
                if (objColumnas.unidad_codigo != null)
                    objArticuloCatalogo.IdUnidad = objArticulo.IdUnidad;

            
                // This copy runs before sufijos is read at the end of this branch. A sufijos
                // column in the sheet therefore replaces the catalog suffix string as the starting
                // point.
                if (objColumnas.sufijos != null)
                    objArticuloCatalogo.Sufijos = objArticulo.Sufijos;

                if (objColumnas.Pais_Origen > -1)
                    objArticuloCatalogo.IdPais = objArticulo.IdPais;

                if (objColumnas.Observacion1 > -1)
                    objArticuloCatalogo.observacion1 = objArticulo.observacion1;

                if (objColumnas.Observacion2 > -1)
                    objArticuloCatalogo.observacion2 = objArticulo.observacion2;

                if (objColumnas.Observacion3 > -1)
                    objArticuloCatalogo.observacion3 = objArticulo.observacion3;

                if (objColumnas.Observacion4 > -1)
                    objArticuloCatalogo.observacion4 = objArticulo.observacion4;

                if (objColumnas.Observacion5 > -1)
                    objArticuloCatalogo.observacion5 = objArticulo.observacion5;

                if (objColumnas.Observacion6 > -1)
                    objArticuloCatalogo.observacion6 = objArticulo.observacion6;

                if (objColumnas.Observacion7 > -1)
                    objArticuloCatalogo.observacion7 = objArticulo.observacion7;

                if (objColumnas.Observacion8 > -1)
                    objArticuloCatalogo.observacion8 = objArticulo.observacion8;

                if (objColumnas.Observacion9 > -1)
                    objArticuloCatalogo.observacion9 = objArticulo.observacion9;
                
                if (objColumnas.CODIGOEAN > -1)
                    objArticuloCatalogo.codigoean = objArticulo.codigoean;

                if (objColumnas.MARCA > -1)
                    objArticuloCatalogo.MARCA = objArticulo.MARCA;

                if (objColumnas.Modelo > -1)
                    objArticuloCatalogo.Modelo = objArticulo.Modelo;
                  
                objArticuloCatalogo.Existe_en_Catalogo = true;

                sufijos = objArticuloCatalogo.Sufijos;
            }
            
            // Without an NCM, Sufijos is left as merged above.
            if (!(string.IsNullOrEmpty(objArticuloCatalogo.ncm)))
            {
                // Suffix codes are looked up by the NCM as it stands now, because
                // procesarDataTable cleans and validates the NCM only after this method returns.
                // Sorting by Codigo fixes the order in which new entries are appended.
                var cols = objDAarticulo.SelectSufijos(objArticuloCatalogo.ncm).OrderBy(s => s.Codigo);

                // With validation on, entries are added to the starting suffix string from the
                // catalog or the sheet, and sufijosParcial is not used.
                if (validarSufijos) {

                    List<string> listSufijosComposite = new List<string>();
                    foreach (var col in cols)
                    {
                        string dato="";
                        // AA takes MARCA and is skipped when there is no MARCA column or value. AB
                        // and AI take Modelo, or the article id when Modelo is missing. Any other
                        // code is skipped for catalog articles, but for new articles it is still
                        // added with an empty value.
                        if (col.Codigo == "AA") {
                            if (objColumnas.MARCA < 0 || string.IsNullOrEmpty(objArticuloCatalogo.MARCA))
                                continue;

                            dato = objArticuloCatalogo.MARCA;
                        }else if(col.Codigo == "AB" || col.Codigo == "AI") {
                            
                            if (objColumnas.Modelo < 0 || string.IsNullOrEmpty(objArticuloCatalogo.Modelo))
                                dato = objArticuloCatalogo.IDARTICULO;
                            else
                                dato = objArticuloCatalogo.Modelo;
                        }
                        else if (objArticuloCatalogo.Existe_en_Catalogo)
                        {
                            continue;
                        }
                        // A four-character code adds only its first two characters followed by a
                        // fixed 00, once per prefix. For example, a code XY12 adds "XY00-", and a
                        // later XY34 in the same call adds nothing more.
                        if (col.Codigo.Length == 4)
                        {
                            string codigoSufijo = col.Codigo.Substring(0, 2);
                            if (!listSufijosComposite.Contains(codigoSufijo))
                            {
                                listSufijosComposite.Add(codigoSufijo);
                                sufijos = sufijos + codigoSufijo + "00-";                                
                            }
                        }
                        else
                        {
                            // Example: a new article with MARCA "Acmé (X)" and an empty starting
                            // string gives "AA(Acme  X)-". If the same code is already present,
                            // its value is replaced in place instead.
                            sufijos = InsertarSufijoValor(sufijos, col.Codigo, ProcesarTexto(dato));
                        }

                    }
                    
                    objArticuloCatalogo.Sufijos = sufijos;
                }
                else {
                    // With validation off, the string is rebuilt from empty. Only AA, AB and AI
                    // produce entries, using the same rules as above.
                    sufijos="";
                    foreach (var col in cols)
                    {
                        string dato = "";
                        if (col.Codigo == "AA")
                        {
                            if (objColumnas.MARCA < 0 || string.IsNullOrEmpty(objArticuloCatalogo.MARCA))
                                continue;

                            dato = objArticuloCatalogo.MARCA;
                        }
                        else if (col.Codigo == "AB" || col.Codigo == "AI")
                        {
                            if (objColumnas.Modelo < 0 || string.IsNullOrEmpty(objArticuloCatalogo.Modelo))
                                dato = objArticuloCatalogo.IDARTICULO;
                            else
                                dato = objArticuloCatalogo.Modelo;
                        }
                        else
                        {
                            continue;
                        }
                        sufijos = InsertarSufijoValor(sufijos, col.Codigo, ProcesarTexto(dato));
                    }
                    // The partial suffixes from the sheet are appended as raw text, with no
                    // separator added.
                    objArticuloCatalogo.Sufijos = sufijos + sufijosParcial;                
                }
            }
            return objArticuloCatalogo;
        }

        /// <summary>
        /// Saves each article through the data layer one at a time, in list order. An exception
        /// from save stops the loop at that article.
        /// </summary>
        public static void transferirCatalogo(List<catarticulos> listArticulos)
        {
            DAL.DA.catarticulosDA objDAArticulo = DAL.SqlFactoryDA.getcatarticulosDA();

            foreach (catarticulos articulo in listArticulos)
            {
                objDAArticulo.save(articulo);
            }
        }

        /// <summary>
        /// An empty name returns an empty id without a lookup. Otherwise the first match in the
        /// mapping table is used. With no match, a modal dialog asks the user for the id, a mapping
        /// from the external name to that id is created, and that id is returned. Leaving the
        /// dialog's value empty throws, which cancels the run.
        /// </summary>
        public static string obtenerPais(string pais_externo) {

            if (pais_externo == "")
                return "";

            List<mapeo_pais> list;

            DAL.DA.mapeo_paisDA _mapeo_Da = DAL.SqlFactoryDA.getmapeo_paisDA("SYSTABLAS");

            list = _mapeo_Da.selectBy(null, pais_externo);

            if (list.Count > 0)
            {
                return list[0].idPais;
            }
            else
            {
                //si no lo encuentra, llama al form getpais y espera el dato, luego lo registra y exporta.

                frmgetPais frmgetpais = new frmgetPais();
                frmgetpais.PaisExterno = pais_externo;
                // Blocks row processing until the dialog closes. The entered id is then read back
                // from PaisExterno.
                frmgetpais.ShowDialog();
                if (frmgetpais.PaisExterno == "")
                {
                    throw new Exception("Proceso Cancelado por usuario");
                }
                _mapeo_Da.create(frmgetpais.PaisExterno, pais_externo);
                return frmgetpais.PaisExterno;
            }

        }



        /// <summary>
        /// Sets the value of a suffix code inside a string of entries in the form CODE(value)-. If
        /// "sufijo(" is found, the text between that parenthesis and the next closing one is
        /// replaced; otherwise a new entry is appended. A null string acts like an empty one,
        /// because concatenating with null yields only the appended text.
        /// </summary>
        public static string InsertarSufijoValor(string sufijos, string sufijo, string value)
        {
            string nuevoSufijo = "";
            int pos = -1;

            if (sufijos != null)
                pos = sufijos.IndexOf(sufijo + "(");
            
            if (pos > -1)
            {
                // pos + 3 keeps exactly a two-character code and its opening parenthesis, so
                // sufijo is expected to be two characters long. Example: "AA(OLD)-AB(X)-" with AA
                // and NEW gives parte1 "AA(" and parte2 ")-AB(X)-", for a result of
                // "AA(NEW)-AB(X)-".
                string parte1 = sufijos.Substring(0, pos + 3);
                string parte2 = sufijos.Substring(sufijos.IndexOf(")", pos + 3));
                // Two passes collapse up to four closing parentheses in a row into one. For
                // example, "))))" becomes "))" and then ")".
                parte2 = parte2.Replace("))", ")");
                parte2 = parte2.Replace("))", ")");
                nuevoSufijo = parte1 + value + parte2;
            }
            else
            {
                nuevoSufijo = sufijos;
                nuevoSufijo = nuevoSufijo + sufijo + "(" + value + ")-";
            }

            return nuevoSufijo;

        }

        /// <summary>
        /// Replaces accented vowels with plain ones, turns &amp;, parentheses, hyphen, º, double
        /// quote and slash into spaces, and then trims. Parentheses and hyphen are the delimiters
        /// of the CODE(value)- format, so a value cannot close or split an entry. Inner spaces are
        /// kept, so "Acmé (X)" becomes "Acme  X".
        /// </summary>
        private static string ProcesarTexto(string p_Linea)
        {
            p_Linea = p_Linea.Replace("á", "a");
            p_Linea = p_Linea.Replace("é", "e");
            p_Linea = p_Linea.Replace("í", "i");
            p_Linea = p_Linea.Replace("ó", "o");
            p_Linea = p_Linea.Replace("ú", "u");
            p_Linea = p_Linea.Replace("Á", "A");
            p_Linea = p_Linea.Replace("É", "E");
            p_Linea = p_Linea.Replace("Í", "I");
            p_Linea = p_Linea.Replace("Ó", "O");
            p_Linea = p_Linea.Replace("Ú", "U");
            p_Linea = p_Linea.Replace("ü", "u");
            p_Linea = p_Linea.Replace("&", " ");
            p_Linea = p_Linea.Replace("(", " ");
            p_Linea = p_Linea.Replace(")", " ");
            p_Linea = p_Linea.Replace("-", " ");
            p_Linea = p_Linea.Replace("º", " ");
            p_Linea = p_Linea.Replace("\"", " ");
            p_Linea = p_Linea.Replace("/", " ");
            p_Linea = p_Linea.Trim();
            return p_Linea;
        }

    }
}
