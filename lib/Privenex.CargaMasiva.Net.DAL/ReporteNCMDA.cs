/*
 * Reads NCM report rows for a catalogue, a folder or a single NCM, plus the folders holding an NCM
 * and a catalogue's article and NCM pairs. The three Cargar* methods differ only in source table
 * and filter: each passes its SQL and one filter value to Cargar, which binds it as @valor, reads
 * the joined duty columns and turns missing duties into zero. Every method opens its connection
 * through getSqlCommandText and closes it with checkOK in finally, so one object can serve
 * repeated calls. A failure is logged, and the caller gets whatever was read before it, possibly
 * nothing.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using Privenex.CargaMasiva.Net.DAL.Entities;
using Privenex.Persistence.Connection;

namespace Privenex.CargaMasiva.Net.DAL.DA
{
    /// <summary>
    /// NCM report of the articles of a catalogue, of a folder (interno) or of one NCM: each article's code with the
    /// duties of its position in the ncm table; the catalogue's LNA marks come from catarticulos.
    /// </summary>
    public class ReporteNCMDA : DaoBase
    {
        private const string Columnas = "n.dii, n.die, n.dee, n.te, n.re, n.ri, n.ganancias";
        /// <summary>
        /// The position is rebuilt from the three ncm columns, the first joined to the rest by a
        /// dot, and compared with the article's ncm text; the left join keeps articles with no
        /// matching position, whose duty columns then come back as DBNull.
        /// </summary>
        private const string JoinNcm = " left join ncm n on n.[001] + '.' + n.[002] + n.[003] = a.ncm ";

        public List<FilaReporteNCM> CargarReporteNCM(string idCatalogo)
        {
            return Cargar("select a.idarticulo, a.ncm, a.tieneLNA, a.anexoLNA, " + Columnas + " from catarticulos a" + JoinNcm + "where a.idcatalogo = @valor order by a.idarticulo", idCatalogo);
        }

        public List<FilaReporteNCM> CargarReporteNCMPorInterno(string interno)
        {
            // This query returns 0 and an empty string for the LNA columns, so every row of a
            // folder has tieneLna false and anexoLna empty rather than null.
            return Cargar("select a.idarticulo, a.ncm, 0 as tieneLNA, '' as anexoLNA, " + Columnas + " from subitems a" + JoinNcm + "where a.interno = @valor order by a.id", interno);
        }

        public List<FilaReporteNCM> CargarReporteNCMPorNcm(string ncm)
        {
            return Cargar("select a.idarticulo, a.ncm, a.tieneLNA, a.anexoLNA, " + Columnas + " from catarticulos a" + JoinNcm + "where a.ncm = @valor order by a.idcatalogo, a.idarticulo", ncm);
        }

        /// <summary>The folders (interno) whose items carry the NCM.</summary>
        public DataTable InternosConNcm(string ncm)
        {
            DataTable tabla = new DataTable("internos");
            SqlCommand cmd = null;
            try
            {
                cmd = getSqlCommandText("select distinct interno from subitems where ncm = @ncm order by interno");
                // A null NCM is sent as an empty string, so it matches only items whose ncm is
                // empty.
                cmd.Parameters.AddWithValue("@ncm", ncm ?? "");
                new SqlDataAdapter(cmd).Fill(tabla);
            }
            catch (Exception ex) { setError(ex, "InternosConNcm"); }
            finally { closeCmd(cmd); checkOK(); }
            return tabla;
        }

        /// <summary>Article and NCM of each article of the catalogue, for the web service report.</summary>
        public List<ArticuloNCM> CargarNCMParaWebService(string idCatalogo)
        {
            List<ArticuloNCM> lista = new List<ArticuloNCM>();
            SqlCommand cmd = null;
            SqlDataReader dr = null;
            try
            {
                // Articles with a null ncm are left out, while one with an empty ncm is still
                // returned.
                cmd = getSqlCommandText("select idarticulo, ncm from catarticulos where idcatalogo = @idcatalogo and ncm is not null order by idarticulo");
                cmd.Parameters.AddWithValue("@idcatalogo", idCatalogo ?? "");
                dr = cmd.ExecuteReader();
                while (dr.Read()) lista.Add(new ArticuloNCM { idArticulo = dr["idarticulo"].ToString(), ncm = dr["ncm"].ToString() });
            }
            catch (Exception ex) { setError(ex, "CargarNCMParaWebService"); }
            finally { closeDataReader(dr); closeCmd(cmd); checkOK(); }
            return lista;
        }

        private List<FilaReporteNCM> Cargar(string sql, string valor)
        {
            List<FilaReporteNCM> filas = new List<FilaReporteNCM>();
            SqlCommand cmd = null;
            SqlDataReader dr = null;
            try
            {
                cmd = getSqlCommandText(sql);
                // A null filter is sent as an empty string, so it matches only rows whose key is
                // empty.
                cmd.Parameters.AddWithValue("@valor", valor ?? "");
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    FilaReporteNCM f = new FilaReporteNCM { idArticulo = dr["idarticulo"].ToString(), ncm = dr["ncm"].ToString() };
                    f.porcDerImpoIntrazona = Decimal(dr["dii"]);
                    f.porcDerImpoExtrazona = Decimal(dr["die"]);
                    f.porcDerExpo = Decimal(dr["dee"]);
                    f.porcEstadistica = Decimal(dr["te"]);
                    f.porcReintegroExtrazona = Decimal(dr["re"]);
                    f.porcReintegroIntrazona = Decimal(dr["ri"]);
                    f.porcGanancias = Decimal(dr["ganancias"]);
                    // A null tieneLNA and a false one both give false.
                    f.tieneLna = !Convert.IsDBNull(dr["tieneLNA"]) && Convert.ToBoolean(dr["tieneLNA"]);
                    // A null anexoLNA stays null; the folder query's empty string comes through as
                    // an empty string.
                    f.anexoLna = Convert.IsDBNull(dr["anexoLNA"]) ? null : dr["anexoLNA"].ToString();
                    filas.Add(f);
                }
            }
            catch (Exception ex) { setError(ex, sql); }
            finally { closeDataReader(dr); closeCmd(cmd); checkOK(); }
            return filas;
        }

        /// <summary>
        /// A missing duty, as when the left join finds no position, reads as 0m instead of
        /// throwing.
        /// </summary>
        private static decimal Decimal(object valor)
        {
            return Convert.IsDBNull(valor) ? 0m : Convert.ToDecimal(valor);
        }
    }
}
