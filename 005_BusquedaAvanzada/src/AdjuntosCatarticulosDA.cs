/*
 * Reads and writes catalogue-article attachment rows through stored procedures and maps each
 * result row to an AdjuntosCatarticulos object. Every public method follows one pattern. It gets a
 * stored-procedure command from the DaoBase helper, fills its parameters and executes it. Its
 * finally block then calls closeConnection, closeCmd, closeDataReader (where a reader was opened)
 * and checkOK. Exceptions are handed to setError with the inherited _message instead of being
 * thrown, and the method returns a fallback: -1, null, false or the list built so far. Lookups go
 * to sp_AdjuntosCatarticulosLoadDynamically and the search variants to
 * sp_AdjuntosCatarticulosLoadSearch; rows are mapped without the file bytes except in selectById
 * and in create, which goes through selectById.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data;
using Privenex.Persistence.Connection;
using Privenex.Persistence;
using System.Windows.Forms;
using Privenex.Util.Log;
using DamNet ;
using DamNet.Componentes;
using Privenex.Util.Crud ;

namespace Privenex.CargaMasiva.Net.DAL.DA {
	/// <summary>
	/// Holds no fields of its own. Each method builds and releases its command within the call,
	/// using the DaoBase members getSqlCommandSP, setError, _message and the close and check
	/// helpers.
	/// </summary>
	public class AdjuntosCatarticulosDA : DaoBase {


#region FUNCIONES Y PROCEDIMIENTOS DE GUARDAR, ACTUALIZAR, MODIFICAR Y BORRAR

		public int insert(AdjuntosCatarticulos adjuntoscatarticulos){
			SqlCommand sc = null;
			try{
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosInsert");
				SqlParameter pReturnValue;
				// @ID is declared as an output parameter with no input value; the procedure fills
				// it with the new key, which is read only after execution.
				pReturnValue = sc.Parameters.Add("@ID", SqlDbType.Int);
				pReturnValue.Direction = ParameterDirection.Output;

				sc.Parameters.AddWithValue("@IdCatalogo", adjuntoscatarticulos.IdCatalogo);
				sc.Parameters.AddWithValue("@IDARTICULO", adjuntoscatarticulos.IDARTICULO);
				sc.Parameters.AddWithValue("@ArchivoNombre", adjuntoscatarticulos.ArchivoNombre);
				sc.Parameters.AddWithValue("@Descripcion", adjuntoscatarticulos.Descripcion);
				sc.Parameters.AddWithValue("@ArchivoBinario", adjuntoscatarticulos.ArchivoBinario);

				// The ReturnValue parameter captures the procedure's RETURN status, which is
				// separate from the output key.
				SqlParameter paRetVal = sc.Parameters.Add("@Return", SqlDbType.Int);
				paRetVal.Direction = ParameterDirection.ReturnValue;

				sc.ExecuteNonQuery();
				// Only status values above zero count as failure; zero or a negative value lets
				// the key be read.
				if (Convert.ToInt32(paRetVal.Value) > 0) {
					Logger.Error ("Error");
					return -1;
				}
				adjuntoscatarticulos.ID = Convert.ToInt32(pReturnValue.Value);
				return adjuntoscatarticulos.ID;
			}catch(Exception ex) {
				// The error is reported through setError, not thrown, and control falls through to
				// the -1 after the finally block.
				setError(ex, _message);
			} 
			finally{
				// closeConnection runs before closeCmd here and in every method. The finally block
				// runs on success, on the early -1 and after a caught exception.
				closeConnection();
				closeCmd(sc);
				checkOK();
			}
			return -1;
		}

		/// <summary>
		/// Updates the row whose key is adjuntoscatarticulos.ID. All five other columns, including
		/// the binary, are sent from the object, so an unset field is written as whatever it
		/// currently holds. Returns the ExecuteNonQuery count, or -1 after an exception.
		/// </summary>
		public int update(AdjuntosCatarticulos adjuntoscatarticulos){
			SqlCommand sc = null;
			try{
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosUpdate");
				sc.Parameters.AddWithValue("@ID", adjuntoscatarticulos.ID);
				sc.Parameters.AddWithValue("@IdCatalogo", adjuntoscatarticulos.IdCatalogo);
				sc.Parameters.AddWithValue("@IDARTICULO", adjuntoscatarticulos.IDARTICULO);
				sc.Parameters.AddWithValue("@ArchivoNombre", adjuntoscatarticulos.ArchivoNombre);
				sc.Parameters.AddWithValue("@Descripcion", adjuntoscatarticulos.Descripcion);
				sc.Parameters.AddWithValue("@ArchivoBinario", adjuntoscatarticulos.ArchivoBinario);

				// The count is returned straight from ExecuteNonQuery; the finally block still
				// runs before the caller receives it.
				return sc.ExecuteNonQuery();
			}catch(Exception ex) {
				setError(ex, _message); }
			finally{
				closeConnection();
				closeCmd(sc);
				checkOK();
			}
			return -1;
		}
#endregion

#region FUNCIONES Y PROCEDIMIENTOS DE SELECCIONAR


		/// <summary>
		/// Every branch calls selectAll, so the result is the whole table whatever IDs the form
		/// reports, and a null form is accepted too.
		/// </summary>
		public List<AdjuntosCatarticulos> selectBy(ICRUD form) {

			if (form != null) {
				if (form.getID() == -1 && form.getID2() == -1){
					return selectAll();
				}else{
					return selectAll();
				}
			}else{
				return selectAll();
			}
		}

		/// <summary>
		/// Filters by catalogue only, sending DBNull.Value for every other parameter, and maps the
		/// first row returned. Returns null when there is no row or after an error.
		/// </summary>
		public AdjuntosCatarticulos selectFirstByIdCatalogo(string idcatalogo) {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			AdjuntosCatarticulos adjuntoscatarticulos = null;
			try {
				// The dynamic procedure receives all six column parameters; those not used as
				// filters are sent as DBNull.Value.
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadDynamically");
				sc.Parameters.AddWithValue("@ID", DBNull.Value);
				// idcatalogo is passed exactly as given, without the null-to-DBNull mapping that
				// selectFirstBy applies.
				sc.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
				sc.Parameters.AddWithValue("@IDARTICULO", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoNombre", DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", DBNull.Value);
				dr = sc.ExecuteReader();
				// Only the first row is read; any further rows stay unread and are discarded when
				// the reader is closed.
				if(dr.Read()){
					adjuntoscatarticulos = loadAdjuntosMinimoCatarticulos(dr);
				}
				return adjuntoscatarticulos;
			} catch(Exception ex) {
				setError(ex, _message);
				return adjuntoscatarticulos;
			} finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}

		/// <summary>
		/// Same filter as selectFirstByIdCatalogo, but every row is collected. The list is never
		/// null, and after an exception it holds whatever rows were mapped before the failure.
		/// </summary>
		public List<AdjuntosCatarticulos> selectByIdCatalogo(string idcatalogo) {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			List<AdjuntosCatarticulos> adjuntoscatarticuloss = new List<AdjuntosCatarticulos>();
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadDynamically");
				sc.Parameters.AddWithValue("@ID", DBNull.Value);
				sc.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
				sc.Parameters.AddWithValue("@IDARTICULO", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoNombre", DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", DBNull.Value);
				dr = sc.ExecuteReader();
				// Each row goes through the minimal loader, so list items never carry
				// ArchivoBinario.
				while(dr.Read()){
					AdjuntosCatarticulos adjuntoscatarticulos = loadAdjuntosMinimoCatarticulos(dr);
					adjuntoscatarticuloss.Add(adjuntoscatarticulos);
				}
			return adjuntoscatarticuloss;
			} catch(Exception ex) {
				setError(ex, _message); 
            return adjuntoscatarticuloss;
         } finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}

		/// <summary>
		/// Runs the same query as selectByIdCatalogo and answers true as soon as one row exists,
		/// without mapping it. False covers both no match and a caught exception.
		/// </summary>
		public bool existByIdCatalogo(string idcatalogo) {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadDynamically");
				sc.Parameters.AddWithValue("@ID", DBNull.Value);
				sc.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
				sc.Parameters.AddWithValue("@IDARTICULO", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoNombre", DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", DBNull.Value);
				dr = sc.ExecuteReader();
				if(dr.Read()){
					return true;
				}
				return false;
			} catch(Exception ex) {
				setError(ex, _message); 
            return false;
			} finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}

		/// <summary>
		/// Mirrors selectFirstByIdCatalogo, with the article as the only filter and the catalogue
		/// sent as DBNull.Value.
		/// </summary>
		public AdjuntosCatarticulos selectFirstByIDARTICULO(string idarticulo) {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			AdjuntosCatarticulos adjuntoscatarticulos = null;
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadDynamically");
				sc.Parameters.AddWithValue("@ID", DBNull.Value);
				sc.Parameters.AddWithValue("@IdCatalogo", DBNull.Value);
				sc.Parameters.AddWithValue("@IDARTICULO", idarticulo);
				sc.Parameters.AddWithValue("@ArchivoNombre", DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", DBNull.Value);
				dr = sc.ExecuteReader();
				if(dr.Read()){
					adjuntoscatarticulos = loadAdjuntosMinimoCatarticulos(dr);
				}
				return adjuntoscatarticulos;
			} catch(Exception ex) {
				setError(ex, _message);
				return adjuntoscatarticulos;
			} finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}

		/// <summary>
		/// Returns every row for the article, each without its file bytes; the list is empty when
		/// nothing matches.
		/// </summary>
		public List<AdjuntosCatarticulos> selectByIDARTICULO(string idarticulo) {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			List<AdjuntosCatarticulos> adjuntoscatarticuloss = new List<AdjuntosCatarticulos>();
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadDynamically");
				sc.Parameters.AddWithValue("@ID", DBNull.Value);
				sc.Parameters.AddWithValue("@IdCatalogo", DBNull.Value);
				sc.Parameters.AddWithValue("@IDARTICULO", idarticulo);
				sc.Parameters.AddWithValue("@ArchivoNombre", DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", DBNull.Value);
				dr = sc.ExecuteReader();
				while(dr.Read()){
					AdjuntosCatarticulos adjuntoscatarticulos = loadAdjuntosMinimoCatarticulos(dr);
					adjuntoscatarticuloss.Add(adjuntoscatarticulos);
				}
			return adjuntoscatarticuloss;
			} catch(Exception ex) {
				setError(ex, _message); 
            return adjuntoscatarticuloss;
         } finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}

		/// <summary>
		/// True when at least one row matches the article. No match and a caught exception both
		/// produce false.
		/// </summary>
		public bool existByIDARTICULO(string idarticulo) {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadDynamically");
				sc.Parameters.AddWithValue("@ID", DBNull.Value);
				sc.Parameters.AddWithValue("@IdCatalogo", DBNull.Value);
				sc.Parameters.AddWithValue("@IDARTICULO", idarticulo);
				sc.Parameters.AddWithValue("@ArchivoNombre", DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", DBNull.Value);
				dr = sc.ExecuteReader();
				if(dr.Read()){
					return true;
				}
				return false;
			} catch(Exception ex) {
				setError(ex, _message); 
            return false;
			} finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}

		public AdjuntosCatarticulos selectFirstBy(string idcatalogo, string idarticulo) {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			AdjuntosCatarticulos adjuntoscatarticulos = null;
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadDynamically");
				sc.Parameters.AddWithValue("@ID", DBNull.Value);
				// A SqlParameter whose Value is null is not the same as one holding DBNull.Value,
				// so null is mapped explicitly before adding.
				if (idcatalogo == null){
					sc.Parameters.AddWithValue("@IdCatalogo", DBNull.Value);
				}else{
					sc.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
				}
				if (idarticulo == null){
					sc.Parameters.AddWithValue("@IDARTICULO", DBNull.Value);
				}else{
					sc.Parameters.AddWithValue("@IDARTICULO", idarticulo);
				}
				sc.Parameters.AddWithValue("@ArchivoNombre", DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", DBNull.Value);
				dr = sc.ExecuteReader();
				if(dr.Read()){
					adjuntoscatarticulos = loadAdjuntosMinimoCatarticulos(dr);
				}
				return adjuntoscatarticulos;
			} catch(Exception ex) {
				setError(ex, _message);
				return adjuntoscatarticulos;
			} finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// List form of selectFirstBy: it uses the same null-to-DBNull mapping and maps every
		/// returned row with the minimal loader.
		/// </summary>
		public List<AdjuntosCatarticulos> selectBy(string idcatalogo, string idarticulo) {
			List<AdjuntosCatarticulos> adjuntoscatarticuloss = new List<AdjuntosCatarticulos>();
			SqlCommand sc = null;
			SqlDataReader dr = null;
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadDynamically");
				sc.Parameters.AddWithValue("@ID", DBNull.Value);
				if (idcatalogo == null){
					sc.Parameters.AddWithValue("@IdCatalogo", DBNull.Value);
				}else{
					sc.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
				}
				if (idarticulo == null){
					sc.Parameters.AddWithValue("@IDARTICULO", DBNull.Value);
				}else{
					sc.Parameters.AddWithValue("@IDARTICULO", idarticulo);
				}
				sc.Parameters.AddWithValue("@ArchivoNombre", DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", DBNull.Value);
				dr = sc.ExecuteReader();
				while(dr.Read()){
					AdjuntosCatarticulos adjuntoscatarticulos = loadAdjuntosMinimoCatarticulos(dr);
					adjuntoscatarticuloss.Add(adjuntoscatarticulos);
				}
			return adjuntoscatarticuloss;
			} catch(Exception ex) {
				setError(ex, _message); 
            return adjuntoscatarticuloss;
         } finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// Sends the same parameters as selectBy with these two arguments and answers whether at
		/// least one row comes back, without mapping it.
		/// </summary>
		public bool existBy(string idcatalogo, string idarticulo) {
			SqlCommand sc = null;
			SqlDataReader dr = null;
			try {
				List<AdjuntosCatarticulos> adjuntoscatarticuloss = new List<AdjuntosCatarticulos>();
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadDynamically");
				sc.Parameters.AddWithValue("@ID", DBNull.Value);
				if (idcatalogo == null){
					sc.Parameters.AddWithValue("@IdCatalogo", DBNull.Value);
				}else{
					sc.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
				}
				if (idarticulo == null){
					sc.Parameters.AddWithValue("@IDARTICULO", DBNull.Value);
				}else{
					sc.Parameters.AddWithValue("@IDARTICULO", idarticulo);
				}
				sc.Parameters.AddWithValue("@ArchivoNombre", DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", DBNull.Value);
				dr = sc.ExecuteReader();
				if(dr.Read()){
					return true;
				}
				return false;
			} catch(Exception ex) {
				setError(ex, _message); 
            return false;
			} finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}

		/// <summary>
		/// Sends the same parameters as selectFirstByIdCatalogo but to
		/// sp_AdjuntosCatarticulosLoadSearch, so how idcatalogo is matched is decided by that
		/// procedure, not by this code.
		/// </summary>
		public AdjuntosCatarticulos searchFirstByIdCatalogo(string idcatalogo) {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			AdjuntosCatarticulos adjuntoscatarticulos = null;
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadSearch");
				sc.Parameters.AddWithValue("@ID", DBNull.Value);
				sc.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
				sc.Parameters.AddWithValue("@IDARTICULO", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoNombre", DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", DBNull.Value);
				dr = sc.ExecuteReader();
				if(dr.Read()){
					adjuntoscatarticulos = loadAdjuntosMinimoCatarticulos(dr);
				}
				return adjuntoscatarticulos;
			} catch(Exception ex) {
				setError(ex, _message);
				return adjuntoscatarticulos;
			} finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}

		/// <summary>
		/// Collects every row the search procedure returns for the catalogue. The list is empty
		/// when none match or when the call fails before the first row.
		/// </summary>
		public List<AdjuntosCatarticulos> searchByIdCatalogo(string idcatalogo) {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			List<AdjuntosCatarticulos> adjuntoscatarticuloss = new List<AdjuntosCatarticulos>();
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadSearch");
				sc.Parameters.AddWithValue("@ID", DBNull.Value);
				sc.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
				sc.Parameters.AddWithValue("@IDARTICULO", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoNombre", DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", DBNull.Value);
				dr = sc.ExecuteReader();
				while(dr.Read()){
					AdjuntosCatarticulos adjuntoscatarticulos = loadAdjuntosMinimoCatarticulos(dr);
					adjuntoscatarticuloss.Add(adjuntoscatarticulos);
				}
			return adjuntoscatarticuloss;
			} catch(Exception ex) {
				setError(ex, _message); 
            return adjuntoscatarticuloss;
         } finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}

		/// <summary>
		/// Search counterpart of selectFirstByIDARTICULO; returns null when no row comes back.
		/// </summary>
		public AdjuntosCatarticulos searchFirstByIDARTICULO(string idarticulo) {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			AdjuntosCatarticulos adjuntoscatarticulos = null;
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadSearch");
				sc.Parameters.AddWithValue("@ID", DBNull.Value);
				sc.Parameters.AddWithValue("@IdCatalogo", DBNull.Value);
				sc.Parameters.AddWithValue("@IDARTICULO", idarticulo);
				sc.Parameters.AddWithValue("@ArchivoNombre", DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", DBNull.Value);
				dr = sc.ExecuteReader();
				if(dr.Read()){
					adjuntoscatarticulos = loadAdjuntosMinimoCatarticulos(dr);
				}
				return adjuntoscatarticulos;
			} catch(Exception ex) {
				setError(ex, _message);
				return adjuntoscatarticulos;
			} finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}

		/// <summary>
		/// Search counterpart of selectByIDARTICULO, returning all rows it gets back without their
		/// file bytes.
		/// </summary>
		public List<AdjuntosCatarticulos> searchByIDARTICULO(string idarticulo) {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			List<AdjuntosCatarticulos> adjuntoscatarticuloss = new List<AdjuntosCatarticulos>();
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadSearch");
				sc.Parameters.AddWithValue("@ID", DBNull.Value);
				sc.Parameters.AddWithValue("@IdCatalogo", DBNull.Value);
				sc.Parameters.AddWithValue("@IDARTICULO", idarticulo);
				sc.Parameters.AddWithValue("@ArchivoNombre", DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", DBNull.Value);
				dr = sc.ExecuteReader();
				while(dr.Read()){
					AdjuntosCatarticulos adjuntoscatarticulos = loadAdjuntosMinimoCatarticulos(dr);
					adjuntoscatarticuloss.Add(adjuntoscatarticulos);
				}
			return adjuntoscatarticuloss;
			} catch(Exception ex) {
				setError(ex, _message); 
            return adjuntoscatarticuloss;
         } finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}

		/// <summary>
		/// Two-filter search with the same null-to-DBNull mapping as selectFirstBy. Passing null
		/// for both sends every filter parameter as DBNull.Value.
		/// </summary>
		public AdjuntosCatarticulos searchFirstBy(string idcatalogo, string idarticulo) {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			AdjuntosCatarticulos adjuntoscatarticulos = null;
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadSearch");
				sc.Parameters.AddWithValue("@ID", DBNull.Value);
				if (idcatalogo == null){
					sc.Parameters.AddWithValue("@IdCatalogo", DBNull.Value);
				}else{
					sc.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
				}
				if (idarticulo == null){
					sc.Parameters.AddWithValue("@IDARTICULO", DBNull.Value);
				}else{
					sc.Parameters.AddWithValue("@IDARTICULO", idarticulo);
				}
				sc.Parameters.AddWithValue("@ArchivoNombre", DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", DBNull.Value);
				dr = sc.ExecuteReader();
				if(dr.Read()){
					adjuntoscatarticulos = loadAdjuntosMinimoCatarticulos(dr);
				}
				return adjuntoscatarticulos;
			} catch(Exception ex) {
				setError(ex, _message);
				return adjuntoscatarticulos;
			} finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// List form of searchFirstBy, built with the same parameter mapping.
		/// </summary>
		public List<AdjuntosCatarticulos> searchBy(string idcatalogo, string idarticulo) {
			List<AdjuntosCatarticulos> adjuntoscatarticuloss = new List<AdjuntosCatarticulos>();
			SqlCommand sc = null;
			SqlDataReader dr = null;
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadSearch");
				sc.Parameters.AddWithValue("@ID", DBNull.Value);
				if (idcatalogo == null){
					sc.Parameters.AddWithValue("@IdCatalogo", DBNull.Value);
				}else{
					sc.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
				}
				if (idarticulo == null){
					sc.Parameters.AddWithValue("@IDARTICULO", DBNull.Value);
				}else{
					sc.Parameters.AddWithValue("@IDARTICULO", idarticulo);
				}
				sc.Parameters.AddWithValue("@ArchivoNombre", DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", DBNull.Value);
				dr = sc.ExecuteReader();
				while(dr.Read()){
					AdjuntosCatarticulos adjuntoscatarticulos = loadAdjuntosMinimoCatarticulos(dr);
					adjuntoscatarticuloss.Add(adjuntoscatarticulos);
				}
			return adjuntoscatarticuloss;
			} catch(Exception ex) {
				setError(ex, _message); 
            return adjuntoscatarticuloss;
         } finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}
		public AdjuntosCatarticulos create(int id, string idcatalogo, string idarticulo, string archivonombre, string descripcion, byte[] archivobinario){
			SqlCommand sc = null;
			try{
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosInsert");
				SqlParameter pReturnValue;
				pReturnValue = sc.Parameters.Add("@ID", SqlDbType.Int);
				pReturnValue.Direction = ParameterDirection.Output;

				sc.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
				sc.Parameters.AddWithValue("@IDARTICULO", idarticulo);
				sc.Parameters.AddWithValue("@ArchivoNombre", archivonombre);
				sc.Parameters.AddWithValue("@Descripcion", descripcion);
				sc.Parameters.AddWithValue("@ArchivoBinario", archivobinario);

				SqlParameter paRetVal = sc.Parameters.Add("@Return", SqlDbType.Int);
				paRetVal.Direction = ParameterDirection.ReturnValue;
				sc.ExecuteNonQuery();
				if (Convert.ToInt32(paRetVal.Value) > 0) {
					Logger.Error ("Error");
					return null;
				}

			// selectById runs as its own command with its own cleanup before this method's finally
			// block; if it finds no row or fails, create returns null. An @ID that comes back as
			// DBNull makes Convert.ToInt32 throw, and the catch turns that into null.
			return selectById(Convert.ToInt32(pReturnValue.Value));
			}catch(Exception ex) {
				setError(ex, _message); 
				return null;
			}finally{
				closeConnection();
				closeCmd(sc);
				checkOK();
			}
		}
		/// <summary>
		/// Every argument becomes a filter. The string and byte arguments are sent as DBNull.Value
		/// when null, but id has no null form and is always sent as given; for example, 0 is sent
		/// as 0.
		/// </summary>
		public List<AdjuntosCatarticulos> selectBy(int id, string idcatalogo, string idarticulo, string archivonombre, string descripcion, byte[] archivobinario) {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			List<AdjuntosCatarticulos> adjuntoscatarticuloss = new List<AdjuntosCatarticulos>();
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadDynamically");
				sc.Parameters.AddWithValue("@ID", id);
				// The cast to object lets ?? choose between a string and DBNull.Value, which
				// otherwise share no common type.
				sc.Parameters.AddWithValue("@IdCatalogo", (object)idcatalogo ?? DBNull.Value);
				sc.Parameters.AddWithValue("@IDARTICULO", (object)idarticulo ?? DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoNombre", (object)archivonombre ?? DBNull.Value);
				sc.Parameters.AddWithValue("@Descripcion", (object)descripcion ?? DBNull.Value);
				sc.Parameters.AddWithValue("@ArchivoBinario", (object)archivobinario ?? DBNull.Value);
				dr = sc.ExecuteReader();
				while(dr.Read()){
					AdjuntosCatarticulos adjuntoscatarticulos = loadAdjuntosMinimoCatarticulos(dr);
					adjuntoscatarticuloss.Add(adjuntoscatarticulos);
				}
			return adjuntoscatarticuloss;
			} catch(Exception ex) {
				setError(ex, _message); 
            return adjuntoscatarticuloss;
         } finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}




		/// <summary>
		/// Loads every row through sp_AdjuntosCatarticulosLoadAll with no parameters; rows are
		/// mapped without the file bytes.
		/// </summary>
		public List<AdjuntosCatarticulos> selectAll() {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			List<AdjuntosCatarticulos> adjuntoscatarticuloss = new List<AdjuntosCatarticulos>();
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadAll");
				dr = sc.ExecuteReader();
				while(dr.Read()){
					AdjuntosCatarticulos adjuntoscatarticulos = loadAdjuntosMinimoCatarticulos(dr);
					adjuntoscatarticuloss.Add(adjuntoscatarticulos);
				}
			return adjuntoscatarticuloss;
			} catch(Exception ex) {
				setError(ex, _message); 
            return adjuntoscatarticuloss;
         } finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// Deletes by key and returns the ExecuteNonQuery count, or -1 after an exception.
		/// </summary>
		public int deleteById(int id) {
			SqlCommand sc = null;
			try{
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosDelete");
				sc.Parameters.AddWithValue("@ID", id);
				return sc.ExecuteNonQuery();
			}catch(Exception ex) {
				setError(ex, _message); 
            return -1;
			} finally{
				closeConnection();
				closeCmd(sc);
				checkOK();
			}
		}
		/// <summary>
		/// Same as deleteById, using the object's ID; only ID is read from the object. A null
		/// argument throws inside the try block and is reported as -1.
		/// </summary>
		public int delete(AdjuntosCatarticulos adjuntoscatarticulos) {
			SqlCommand sc = null;
			try{
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosDelete");
				sc.Parameters.AddWithValue("@ID", adjuntoscatarticulos.ID);
				return sc.ExecuteNonQuery();
			}catch(Exception ex) {
				setError(ex, _message); 
            return -1;
			} finally{
				closeConnection();
				closeCmd(sc);
				checkOK();
			}
		}
		/// <summary>
		/// The only lookup that maps with loadAdjuntosCatarticulos, so the returned object carries
		/// ArchivoBinario. Null means there is no row with that key, or an error occurred.
		/// </summary>
		public AdjuntosCatarticulos selectById(int id) {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadByPrimaryKey");
				sc.Parameters.AddWithValue("@ID", id);
				dr = sc.ExecuteReader();
				if(dr.Read()){
					AdjuntosCatarticulos adjuntoscatarticulos = loadAdjuntosCatarticulos(dr);
						return adjuntoscatarticulos;
				}
			return null;
			} catch(Exception ex) {
				setError(ex, _message); 
            return null;
         } finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}

		/// <summary>
		/// Checks the key with the same procedure as selectById, without mapping the row.
		/// </summary>
		public bool existById(int id) {
			SqlDataReader dr = null;
			SqlCommand sc = null;
			try {
				sc = base.getSqlCommandSP("sp_AdjuntosCatarticulosLoadByPrimaryKey");
				sc.Parameters.AddWithValue("@ID", id);
				dr = sc.ExecuteReader();
				if(dr.Read()){
					return true;
				}
				return false;
			} catch(Exception ex) {
				setError(ex, _message); 
            return false;
			} finally {
				closeConnection();
				closeCmd(sc);
				closeDataReader(dr);
				checkOK();
			}
		}


#endregion
#region FUNCIONES Y PROCEDIMIENTOS DE OTROS USOS

#endregion

		/// <summary>
		/// Maps the current reader row into a new object, copying ID, IdCatalogo, IDARTICULO,
		/// ArchivoNombre and Descripcion and leaving ArchivoBinario unset. Each column is looked up
		/// by name, so all five must be in the result set even when a value is DBNull. A DBNull
		/// value leaves that property at its default. The reader must already be positioned on a
		/// row by Read.
		/// </summary>
		public AdjuntosCatarticulos loadAdjuntosMinimoCatarticulos(SqlDataReader dr){
			AdjuntosCatarticulos adjuntoscatarticulos = new AdjuntosCatarticulos();
			if (!Convert.IsDBNull(dr["ID"]))
			{
				// Convert.ToInt32 converts whatever numeric type the column holds and throws on
				// values outside the int range.
				adjuntoscatarticulos.ID = Convert.ToInt32(dr["ID"]);
			}
			if (!Convert.IsDBNull(dr["IdCatalogo"]))
			{
				adjuntoscatarticulos.IdCatalogo = dr["IdCatalogo"].ToString();
			}
			if (!Convert.IsDBNull(dr["IDARTICULO"]))
			{
				adjuntoscatarticulos.IDARTICULO = dr["IDARTICULO"].ToString();
			}
			if (!Convert.IsDBNull(dr["ArchivoNombre"]))
			{
				adjuntoscatarticulos.ArchivoNombre = dr["ArchivoNombre"].ToString();
			}
			if (!Convert.IsDBNull(dr["Descripcion"]))
			{
				adjuntoscatarticulos.Descripcion = dr["Descripcion"].ToString();
			}

			return adjuntoscatarticulos;

		}

		/// <summary>
		/// Full mapper: the same five columns as the minimal loader plus ArchivoBinario, so any
		/// result set read with it must also include that column.
		/// </summary>
		public AdjuntosCatarticulos loadAdjuntosCatarticulos(SqlDataReader dr){
			AdjuntosCatarticulos adjuntoscatarticulos = new AdjuntosCatarticulos();
			if (!Convert.IsDBNull(dr["ID"]))
			{
				adjuntoscatarticulos.ID = Convert.ToInt32(dr["ID"]);
			}
			if (!Convert.IsDBNull(dr["IdCatalogo"]))
			{
				adjuntoscatarticulos.IdCatalogo = dr["IdCatalogo"].ToString();
			}
			if (!Convert.IsDBNull(dr["IDARTICULO"]))
			{
				adjuntoscatarticulos.IDARTICULO = dr["IDARTICULO"].ToString();
			}
			if (!Convert.IsDBNull(dr["ArchivoNombre"]))
			{
				adjuntoscatarticulos.ArchivoNombre = dr["ArchivoNombre"].ToString();
			}
			if (!Convert.IsDBNull(dr["Descripcion"]))
			{
				adjuntoscatarticulos.Descripcion = dr["Descripcion"].ToString();
			}
			if (!Convert.IsDBNull(dr["ArchivoBinario"]))
			{
				// The value is cast, not converted, so the column must come back as binary data;
				// any other type throws InvalidCastException.
				adjuntoscatarticulos.ArchivoBinario = (byte[])dr["ArchivoBinario"];
			}

			return adjuntoscatarticulos;

		}
	}
}
