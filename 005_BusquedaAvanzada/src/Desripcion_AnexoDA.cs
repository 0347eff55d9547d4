/*
 * Stores, changes, deletes and looks up Desripcion_Anexo records through SQL Server stored
 * procedures whose names start with sp_Desripcion_Anexo. Most methods get a command for a
 * procedure from the inherited getSqlCommandSP, bind the parameters, execute, and turn each row
 * into an object with loadDesripcion_Anexo. Their finally blocks hand the connection, command and
 * reader to the base class cleanup. Their errors go to setError, after which the method returns an
 * empty list, null, false or -1. The filter methods call LoadDynamically or LoadSearch with the
 * same four parameters and send DBNull for filters they do not use. Actualizacion and
 * existeRegistroRepetido instead open their own SqlConnection from _ConexionData, store it in the
 * protected fields and rethrow errors as a new Exception.
 */
using System;
using System.Collections.Generic;
using Privenex.Persistence.Connection;
using System.Data.SqlClient;
using System.Data;
using Privenex.Util.Crud;
using Privenex.Util.Exceptions;
using Privenex.Util.Log;

namespace Privenex.CargaMasiva.Net.DAL.DA
{
	/// <summary>
	/// getSqlCommandSP, closeConnection, closeCmd, closeDataReader, setError, checkOK and _message
	/// are not declared here, so they come from DaoBase or its bases. Every method in this class
	/// relies on them except Actualizacion and existeRegistroRepetido.
	/// </summary>
	public  class Desripcion_AnexoDA : DaoBase
	{
		

		/// <summary>
		/// These fields are shared by all calls on one instance. Actualizacion and
		/// existeRegistroRepetido overwrite them on each call, so after a call they hold that
		/// call's connection, command and reader.
		/// </summary>
		protected SqlConnection ObjConnection;
		protected SqlDataAdapter ObjAdapter;
		protected SqlParameter ObjParam;
		protected SqlCommand Objcommand;
		protected SqlDataReader ObjReader;

		/// <summary>
		/// Returns the new key on success and -1 in two cases: when the procedure's return value is
		/// positive, or when setError returns after an exception. On success the key is also
		/// written back into the passed object.
		/// </summary>
		public int insert(Desripcion_Anexo desripcion_anexo)
		{
			
			SqlCommand cmd = null;

			try
			{

				 cmd = getSqlCommandSP("sp_Desripcion_AnexoInsert");
				
				
					// @IdDescripcion is output-only here, so the caller's IdDescripcion is not
					// sent. The procedure fills in the value, and it is read back after
					// ExecuteNonQuery.
					SqlParameter pidDescripcion = cmd.Parameters.Add("@IdDescripcion",SqlDbType.Int);
					pidDescripcion.Direction = ParameterDirection.Output;
					
					
				

				

				cmd.Parameters.AddWithValue("@IdCatalogo",desripcion_anexo.IdCatalogo);
				

				

				cmd.Parameters.AddWithValue("@IdArticulo",desripcion_anexo.IdArticulo);
				

				

				cmd.Parameters.AddWithValue("@Descripcion_Anexo",desripcion_anexo.Descripcion_Anexo);
				

				// The ReturnValue parameter receives the procedure's RETURN code. It only has a
				// value once the command has finished executing, which is why it is checked after
				// ExecuteNonQuery.
				SqlParameter p = cmd.Parameters.Add("@Return",SqlDbType.Int);
				p.Direction = ParameterDirection.ReturnValue;


				 cmd.ExecuteNonQuery();

				 // Only a positive code counts as failure. For example, a return of 0 or -3 passes
				 // this check and the output key is used, while a return of 2 logs "Error" and
				 // gives -1.
				 if ( Convert.ToInt32(p.Value) > 0)
				 {
					 Logger.Error("Error");
					 return -1;
				 }

				

					
					// Convert.ToInt32 of the output value. If the procedure set @IdDescripcion to
					// 57, the object's IdDescripcion becomes 57 and 57 is returned.
					desripcion_anexo.IdDescripcion =  Convert.ToInt32( pidDescripcion.Value);
					return desripcion_anexo.IdDescripcion;
					
					
					
				

				
			}
			catch (Exception ex) 
			{
				// The exception is handed to the base class together with _message. If setError
				// returns, control falls to the final return -1, after finally has run.
				setError(ex,_message);
				
			}
			finally
			{
				// The finally block runs after the return value has been computed, so both the
				// success path and the error path release the command and connection.
				this.closeConnection();
				this.closeCmd(cmd);
				checkOK();
			}

			return -1;
			
		}
		/// <summary>
		/// Sends all four fields, using IdDescripcion as the key, and returns what ExecuteNonQuery
		/// reports. A caller cannot tell a -1 from the catch path apart from a -1 reported by
		/// ExecuteNonQuery itself.
		/// </summary>
		public int update(Desripcion_Anexo desripcion_anexo)
		{
			
			SqlCommand cmd = null;

			try
			{

				 cmd = getSqlCommandSP("sp_Desripcion_AnexoUpdate");
				
				
				cmd.Parameters.AddWithValue("@IdDescripcion",desripcion_anexo.IdDescripcion);
				
				

				cmd.Parameters.AddWithValue("@IdCatalogo",desripcion_anexo.IdCatalogo);
				

				

				cmd.Parameters.AddWithValue("@IdArticulo",desripcion_anexo.IdArticulo);
				

				

				cmd.Parameters.AddWithValue("@Descripcion_Anexo",desripcion_anexo.Descripcion_Anexo);
				

				// ExecuteNonQuery returns the affected-row count reported by the server. For
				// example, 1 when a row was changed, or 0 when no row matched the key.
				return cmd.ExecuteNonQuery();
			}
			catch (Exception ex) 
			{
				setError(ex,_message);
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				checkOK();
			}

			return -1;
			
		}
		/// <summary>
		/// Every branch, including form == null and both IDs equal to -1, ends in selectAll. The
		/// result is therefore the whole set whatever form holds.
		/// </summary>
		public List<Desripcion_Anexo> selectBy(ICRUD form)
		{
			if (form == null)
			{
				return this.selectAll();
			}

			else if (form.getID() == -1 && form.getID2() == -1 )
			{
				return this.selectAll();
			}

			

		

			else
			{
				return selectAll();
			}
		}
		public Desripcion_Anexo selectFirstByIdCatalogo(string idcatalogo)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;
			Desripcion_Anexo desripcion_anexo  = null;

			try
			{
				// LoadDynamically is always given all four parameters. The filters this method
				// does not use are sent as DBNull rather than left out.
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadDynamically");


				cmd.Parameters.AddWithValue("@IdDescripcion",DBNull.Value);

				cmd.Parameters.AddWithValue("@IdCatalogo",idcatalogo);

				cmd.Parameters.AddWithValue("@IdArticulo",DBNull.Value);

				cmd.Parameters.AddWithValue("@Descripcion_Anexo",DBNull.Value);

				dr = cmd.ExecuteReader();

				// Only the first row is read, and any further rows are ignored. The order they
				// arrive in is whatever the procedure returns.
				if (dr.Read())
				{
					

					
					desripcion_anexo = loadDesripcion_Anexo(dr);
				}

				return desripcion_anexo;
			}
			catch (Exception ex) 
			{
				// The catch returns the local variable. It is still null unless
				// loadDesripcion_Anexo had finished before the failure.
				setError(ex,_message);
				return desripcion_anexo;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// Same parameters as selectFirstByIdCatalogo, but every row is collected. The list is
		/// created before the try, so an error after some rows were read returns those rows.
		/// </summary>
		public List<Desripcion_Anexo> selectByIdCatalogo(string idcatalogo)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;
			List<Desripcion_Anexo> desripcion_anexoList = new List<Desripcion_Anexo>();

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadDynamically");
				
				
				 	cmd.Parameters.AddWithValue("@IdDescripcion",DBNull.Value);

				

					cmd.Parameters.AddWithValue("@IdCatalogo",idcatalogo);

					

				 	cmd.Parameters.AddWithValue("@IdArticulo",DBNull.Value);

				

					cmd.Parameters.AddWithValue("@Descripcion_Anexo",DBNull.Value);

					

					

				

				dr = cmd.ExecuteReader();

				// Each Read() advances to the next row, and loadDesripcion_Anexo maps the current
				// one. The loop ends when Read() returns false, leaving an empty list if there
				// were no rows.
				while (dr.Read())
				{
					Desripcion_Anexo   desripcion_anexo = loadDesripcion_Anexo(dr);
					desripcion_anexoList.Add(desripcion_anexo);
				}

				return desripcion_anexoList;


			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return desripcion_anexoList;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// Returns true as soon as one row comes back for the catalogue filter. Returns false on no
		/// rows, and also after an error has gone to setError.
		/// </summary>
		public bool existByIdCatalogo(string idcatalogo)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadDynamically");


				cmd.Parameters.AddWithValue("@IdDescripcion",DBNull.Value);

				cmd.Parameters.AddWithValue("@IdCatalogo",idcatalogo);

				cmd.Parameters.AddWithValue("@IdArticulo",DBNull.Value);

				cmd.Parameters.AddWithValue("@Descripcion_Anexo",DBNull.Value);

				dr = cmd.ExecuteReader();

				// Only the existence of a first row matters, and no columns are read.
				if (dr.Read())
				{
					
					return true;
				}

				return false;
			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return false;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}
		public Desripcion_Anexo selectFirstByIdArticulo(string idarticulo)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;
			Desripcion_Anexo desripcion_anexo  = null;

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadDynamically");


				cmd.Parameters.AddWithValue("@IdDescripcion",DBNull.Value);

				cmd.Parameters.AddWithValue("@IdCatalogo",DBNull.Value);

				cmd.Parameters.AddWithValue("@IdArticulo",idarticulo);

				cmd.Parameters.AddWithValue("@Descripcion_Anexo",DBNull.Value);

				dr = cmd.ExecuteReader();

				if (dr.Read())
				{
					

					
					desripcion_anexo = loadDesripcion_Anexo(dr);
				}

				return desripcion_anexo;
			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return desripcion_anexo;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// Returns every row for the article filter. On error it returns the rows collected so far.
		/// </summary>
		public List<Desripcion_Anexo> selectByIdArticulo(string idarticulo)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;
			List<Desripcion_Anexo> desripcion_anexoList = new List<Desripcion_Anexo>();

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadDynamically");
				
				
				 	cmd.Parameters.AddWithValue("@IdDescripcion",DBNull.Value);

				

					cmd.Parameters.AddWithValue("@IdCatalogo",DBNull.Value);

					

				 	cmd.Parameters.AddWithValue("@IdArticulo",idarticulo);

				

					cmd.Parameters.AddWithValue("@Descripcion_Anexo",DBNull.Value);

					

					

				

				dr = cmd.ExecuteReader();

				while (dr.Read())
				{
					Desripcion_Anexo   desripcion_anexo = loadDesripcion_Anexo(dr);
					desripcion_anexoList.Add(desripcion_anexo);
				}

				return desripcion_anexoList;


			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return desripcion_anexoList;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// True when LoadDynamically returns at least one row for the article filter.
		/// </summary>
		public bool existByIdArticulo(string idarticulo)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadDynamically");


				cmd.Parameters.AddWithValue("@IdDescripcion",DBNull.Value);

				cmd.Parameters.AddWithValue("@IdCatalogo",DBNull.Value);

				cmd.Parameters.AddWithValue("@IdArticulo",idarticulo);

				cmd.Parameters.AddWithValue("@Descripcion_Anexo",DBNull.Value);

				dr = cmd.ExecuteReader();

				if (dr.Read())
				{
					
					return true;
				}

				return false;
			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return false;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// Both filters can be set at once. A null argument is sent as DBNull, because a parameter
		/// whose Value is null is not the same as SQL NULL to SqlClient.
		/// </summary>
		public Desripcion_Anexo selectFirstBy(string idcatalogo, string idarticulo)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;
			Desripcion_Anexo desripcion_anexo  = null;

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadDynamically");


				cmd.Parameters.AddWithValue("@IdDescripcion",DBNull.Value);


				// For example, selectFirstBy(null, "A1") sends @IdCatalogo = DBNull and
				// @IdArticulo = "A1".
				if (idcatalogo == null)
				{
					cmd.Parameters.AddWithValue("@IdCatalogo",DBNull.Value);
				}
				else
				{
					cmd.Parameters.AddWithValue("@IdCatalogo",idcatalogo);
				}

				if (idarticulo == null)
				{
					cmd.Parameters.AddWithValue("@IdArticulo",DBNull.Value);
				}
				else
				{
					cmd.Parameters.AddWithValue("@IdArticulo",idarticulo);
				}

				cmd.Parameters.AddWithValue("@Descripcion_Anexo",DBNull.Value);

				dr = cmd.ExecuteReader();

				if (dr.Read())
				{
					

					
					desripcion_anexo = loadDesripcion_Anexo(dr);
				}

				return desripcion_anexo;
			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return desripcion_anexo;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// List form of selectFirstBy, with the same null-to-DBNull mapping for both filters.
		/// </summary>
		public List<Desripcion_Anexo> selectBy(string idcatalogo, string idarticulo)
		{
			SqlCommand cmd = null;
			SqlDataReader dr = null;
			List<Desripcion_Anexo> desripcion_anexoList = new List<Desripcion_Anexo>();

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadDynamically");
				
				
				 	cmd.Parameters.AddWithValue("@IdDescripcion",DBNull.Value);

				
				if (idcatalogo == null)
				{
					cmd.Parameters.AddWithValue("@IdCatalogo",DBNull.Value);
				}
				else
				{
					cmd.Parameters.AddWithValue("@IdCatalogo",idcatalogo);
				}

				if (idarticulo == null)
				{
					cmd.Parameters.AddWithValue("@IdArticulo",DBNull.Value);
				}
				else
				{
					cmd.Parameters.AddWithValue("@IdArticulo",idarticulo);
				}

					cmd.Parameters.AddWithValue("@Descripcion_Anexo",DBNull.Value);

					

					

				

				dr = cmd.ExecuteReader();

				while (dr.Read())
				{
					Desripcion_Anexo   desripcion_anexo = loadDesripcion_Anexo(dr);
					desripcion_anexoList.Add(desripcion_anexo);
				}

				return desripcion_anexoList;


			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return desripcion_anexoList;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// True when at least one row comes back for the given catalogue and article values, with
		/// null sent as DBNull.
		/// </summary>
		public bool existBy(string idcatalogo, string idarticulo)
		{
			
			SqlCommand cmd = null;
			SqlDataReader dr = null;

			try
			{
				List<Desripcion_Anexo> desripcion_anexoList = new List<Desripcion_Anexo>();

				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadDynamically");
				
				
				 	cmd.Parameters.AddWithValue("@IdDescripcion",DBNull.Value);

				
				if (idcatalogo == null)
				{
					cmd.Parameters.AddWithValue("@IdCatalogo",DBNull.Value);
				}
				else
				{
					cmd.Parameters.AddWithValue("@IdCatalogo",idcatalogo);
				}

				if (idarticulo == null)
				{
					cmd.Parameters.AddWithValue("@IdArticulo",DBNull.Value);
				}
				else
				{
					cmd.Parameters.AddWithValue("@IdArticulo",idarticulo);
				}

					cmd.Parameters.AddWithValue("@Descripcion_Anexo",DBNull.Value);

					

					

				

				dr = cmd.ExecuteReader();

				if (dr.Read())
				{
					
					return true;
				}

				return false;

			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return false;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// Same parameter shape as selectFirstByIdCatalogo, but runs sp_Desripcion_AnexoLoadSearch.
		/// Any difference in results comes from that procedure.
		/// </summary>
		public Desripcion_Anexo searchFirstByIdCatalogo(string idcatalogo)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;
			Desripcion_Anexo desripcion_anexo  = null;

			try
			{
				// LoadSearch takes the same four parameters as LoadDynamically, so the same DBNull
				// convention applies.
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadSearch");


				cmd.Parameters.AddWithValue("@IdDescripcion",DBNull.Value);

				cmd.Parameters.AddWithValue("@IdCatalogo",idcatalogo);

				cmd.Parameters.AddWithValue("@IdArticulo",DBNull.Value);

				cmd.Parameters.AddWithValue("@Descripcion_Anexo",DBNull.Value);

				dr = cmd.ExecuteReader();

				if (dr.Read())
				{
					

					
					desripcion_anexo = loadDesripcion_Anexo(dr);
				}

				return desripcion_anexo;
			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return desripcion_anexo;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// Returns every row LoadSearch gives for the catalogue filter. On error it returns the
		/// rows already collected.
		/// </summary>
		public List<Desripcion_Anexo> searchByIdCatalogo(string idcatalogo)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;
			List<Desripcion_Anexo> desripcion_anexoList = new List<Desripcion_Anexo>();

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadSearch");
				
				
				 	cmd.Parameters.AddWithValue("@IdDescripcion",DBNull.Value);

				

					cmd.Parameters.AddWithValue("@IdCatalogo",idcatalogo);

					

				 	cmd.Parameters.AddWithValue("@IdArticulo",DBNull.Value);

				

					cmd.Parameters.AddWithValue("@Descripcion_Anexo",DBNull.Value);

					

					

				

				dr = cmd.ExecuteReader();

				while (dr.Read())
				{
					Desripcion_Anexo   desripcion_anexo = loadDesripcion_Anexo(dr);
					desripcion_anexoList.Add(desripcion_anexo);
				}

				return desripcion_anexoList;


			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return desripcion_anexoList;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// First row from LoadSearch for the article filter, or null when there is none.
		/// </summary>
		public Desripcion_Anexo searchFirstByIdArticulo(string idarticulo)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;
			Desripcion_Anexo desripcion_anexo  = null;

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadSearch");


				cmd.Parameters.AddWithValue("@IdDescripcion",DBNull.Value);

				cmd.Parameters.AddWithValue("@IdCatalogo",DBNull.Value);

				cmd.Parameters.AddWithValue("@IdArticulo",idarticulo);

				cmd.Parameters.AddWithValue("@Descripcion_Anexo",DBNull.Value);

				dr = cmd.ExecuteReader();

				if (dr.Read())
				{
					

					
					desripcion_anexo = loadDesripcion_Anexo(dr);
				}

				return desripcion_anexo;
			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return desripcion_anexo;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// Every row from LoadSearch for the article filter.
		/// </summary>
		public List<Desripcion_Anexo> searchByIdArticulo(string idarticulo)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;
			List<Desripcion_Anexo> desripcion_anexoList = new List<Desripcion_Anexo>();

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadSearch");
				
				
				 	cmd.Parameters.AddWithValue("@IdDescripcion",DBNull.Value);

				

					cmd.Parameters.AddWithValue("@IdCatalogo",DBNull.Value);

					

				 	cmd.Parameters.AddWithValue("@IdArticulo",idarticulo);

				

					cmd.Parameters.AddWithValue("@Descripcion_Anexo",DBNull.Value);

					

					

				

				dr = cmd.ExecuteReader();

				while (dr.Read())
				{
					Desripcion_Anexo   desripcion_anexo = loadDesripcion_Anexo(dr);
					desripcion_anexoList.Add(desripcion_anexo);
				}

				return desripcion_anexoList;


			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return desripcion_anexoList;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// First LoadSearch row for the pair of filters. A null argument becomes DBNull.
		/// </summary>
		public Desripcion_Anexo searchFirstBy(string idcatalogo, string idarticulo)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;
			Desripcion_Anexo desripcion_anexo  = null;

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadSearch");


				cmd.Parameters.AddWithValue("@IdDescripcion",DBNull.Value);


				if (idcatalogo == null)
				{
					cmd.Parameters.AddWithValue("@IdCatalogo",DBNull.Value);
				}
				else
				{
					cmd.Parameters.AddWithValue("@IdCatalogo",idcatalogo);
				}

				if (idarticulo == null)
				{
					cmd.Parameters.AddWithValue("@IdArticulo",DBNull.Value);
				}
				else
				{
					cmd.Parameters.AddWithValue("@IdArticulo",idarticulo);
				}

				cmd.Parameters.AddWithValue("@Descripcion_Anexo",DBNull.Value);

				dr = cmd.ExecuteReader();

				if (dr.Read())
				{
					

					
					desripcion_anexo = loadDesripcion_Anexo(dr);
				}

				return desripcion_anexo;
			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return desripcion_anexo;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}
		/// <summary>
		/// All LoadSearch rows for the pair of filters, with the same null-to-DBNull mapping.
		/// </summary>
		public List<Desripcion_Anexo> searchBy(string idcatalogo, string idarticulo)
		{
			SqlCommand cmd = null;
			SqlDataReader dr = null;
			List<Desripcion_Anexo> desripcion_anexoList = new List<Desripcion_Anexo>();

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadSearch");
				
				
				 	cmd.Parameters.AddWithValue("@IdDescripcion",DBNull.Value);

				
				if (idcatalogo == null)
				{
					cmd.Parameters.AddWithValue("@IdCatalogo",DBNull.Value);
				}
				else
				{
					cmd.Parameters.AddWithValue("@IdCatalogo",idcatalogo);
				}

				if (idarticulo == null)
				{
					cmd.Parameters.AddWithValue("@IdArticulo",DBNull.Value);
				}
				else
				{
					cmd.Parameters.AddWithValue("@IdArticulo",idarticulo);
				}

					cmd.Parameters.AddWithValue("@Descripcion_Anexo",DBNull.Value);

					

					

				

				dr = cmd.ExecuteReader();

				while (dr.Read())
				{
					Desripcion_Anexo   desripcion_anexo = loadDesripcion_Anexo(dr);
					desripcion_anexoList.Add(desripcion_anexo);
				}

				return desripcion_anexoList;


			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return desripcion_anexoList;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}

		/// <summary>
		/// Inserts from loose values instead of an object and returns the stored row. The
		/// iddescripcion argument is not sent, because the key comes back through the output
		/// parameter.
		/// </summary>
		public Desripcion_Anexo  create(int iddescripcion ,string idcatalogo ,string idarticulo ,string descripcion_anexo)
		{
			
			SqlCommand cmd = null;

			try
			{

				cmd = getSqlCommandSP("sp_Desripcion_AnexoInsert");
				
				
					SqlParameter pidDescripcion = cmd.Parameters.Add("@IdDescripcion",SqlDbType.Int);
					pidDescripcion.Direction = ParameterDirection.Output;
					
					
					
					

				
				cmd.Parameters.AddWithValue("@IdCatalogo",idcatalogo);
				

				

				cmd.Parameters.AddWithValue("@IdArticulo",idarticulo);
				

				

				cmd.Parameters.AddWithValue("@Descripcion_Anexo",descripcion_anexo);
				

				SqlParameter p = cmd.Parameters.Add("@Return",SqlDbType.Int);
				p.Direction = ParameterDirection.ReturnValue;


				cmd.ExecuteNonQuery();

				 // The same check as in insert: a positive RETURN code gives null instead of a
				 // row.
				 if ( Convert.ToInt32(p.Value) > 0)
				 {
					 Logger.Error("Error");
					 return null;
				 }

				// selectById runs its own command and its own cleanup before this method's finally
				// runs. The result is the row as read back from the database, or null if that read
				// fails or finds nothing.
				return this.selectById( Convert.ToInt32( pidDescripcion.Value) ); 
			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return null;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				checkOK();
			}
		}
		/// <summary>
		/// Unlike the two-string overloads, iddescripcion is an int and is always sent as a value.
		/// For example, 0 goes out as 0, not as DBNull.
		/// </summary>
		public List<Desripcion_Anexo> selectBy(int iddescripcion, string idcatalogo, string idarticulo, string descripcion_anexo)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;
			List<Desripcion_Anexo> desripcion_anexoList = new List<Desripcion_Anexo>();

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadDynamically");
				
				
				 	// All four filters are sent as given, except that a null string goes out as
				 	// DBNull.
				 	cmd.Parameters.AddWithValue("@IdDescripcion",iddescripcion);

				

					cmd.Parameters.AddWithValue("@IdCatalogo",(object)idcatalogo ?? DBNull.Value);

					

					cmd.Parameters.AddWithValue("@IdArticulo",(object)idarticulo ?? DBNull.Value);

					

					cmd.Parameters.AddWithValue("@Descripcion_Anexo",(object)descripcion_anexo ?? DBNull.Value);

					

					

				

				dr = cmd.ExecuteReader();

				while (dr.Read())
				{
					Desripcion_Anexo   desripcion_anexo = loadDesripcion_Anexo(dr);
					desripcion_anexoList.Add(desripcion_anexo);
				}

				return desripcion_anexoList;


			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return desripcion_anexoList;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}

		/// <summary>
		/// Runs the parameterless sp_Desripcion_AnexoLoadAll and maps every row. Returns an empty
		/// list when there are no rows, and the partial list after an error.
		/// </summary>
		public List<Desripcion_Anexo> selectAll()
		{
			SqlDataReader dr = null;
			SqlCommand cmd = null;
			List<Desripcion_Anexo> desripcion_anexoList = new List<Desripcion_Anexo>();

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadAll");

				dr = cmd.ExecuteReader();

				while (dr.Read())
				{
					Desripcion_Anexo desripcion_anexo =  loadDesripcion_Anexo(dr);
					
					desripcion_anexoList.Add(desripcion_anexo);
				}

				return desripcion_anexoList;
			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return desripcion_anexoList;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}

		/// <summary>
		/// Deletes by key and returns the affected-row count. Returns -1 when setError returns
		/// after an exception.
		/// </summary>
		public int deleteById(int iddescripcion)
		{
			
			SqlCommand cmd = null;

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoDelete");
				cmd.Parameters.AddWithValue("@IdDescripcion",iddescripcion);

				 return cmd.ExecuteNonQuery();
			}
			catch (Exception ex) 
			{
				setError(ex,_message);
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				checkOK();
			}

			return -1;
		}

		/// <summary>
		/// Same procedure as deleteById, with the key taken from the object. A null argument throws
		/// inside the try, so it is routed to setError and -1.
		/// </summary>
		public int delete(Desripcion_Anexo desripcion_anexo)
		{
			
			SqlCommand cmd = null;

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoDelete");
				cmd.Parameters.AddWithValue("@IdDescripcion",desripcion_anexo.IdDescripcion);

				 return cmd.ExecuteNonQuery();
			}
			catch (Exception ex) 
			{
				setError(ex,_message);
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				checkOK();
			}

			return -1;
		}

		/// <summary>
		/// Looks up one row with sp_Desripcion_AnexoLoadByPrimaryKey. Only the first row is mapped.
		/// </summary>
		public Desripcion_Anexo selectById(int iddescripcion)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadByPrimaryKey");
				cmd.Parameters.AddWithValue("@IdDescripcion",iddescripcion);

				dr = cmd.ExecuteReader();

				if (dr.Read())
				{
					
					Desripcion_Anexo desripcion_anexo = loadDesripcion_Anexo(dr);
					return desripcion_anexo;
				}

			
			}
			catch (Exception ex) 
			{
				setError(ex,_message);
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}

			// Reached when the key has no row, or when setError returns after an error. Both cases
			// give null.
			return null;
		}

		/// <summary>
		/// True when LoadByPrimaryKey returns a row for the key, false otherwise or after an error.
		/// </summary>
		public bool existById(int iddescripcion)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadByPrimaryKey");
				cmd.Parameters.AddWithValue("@IdDescripcion",iddescripcion);

				dr = cmd.ExecuteReader();

				if (dr.Read())
				{
					return true;
				}

				return false;
			}
			catch (Exception ex) 
			{
				setError(ex,_message);
				return false;
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}
		}

		/// <summary>
		/// Maps the reader's current row to a new object. The caller must already have called
		/// Read() and got true; this method never advances the reader.
		/// </summary>
		public Desripcion_Anexo loadDesripcion_Anexo(SqlDataReader dr)
		{
			Desripcion_Anexo obj = new Desripcion_Anexo();

			

			// A DBNull column is skipped, leaving the property at the value a new Desripcion_Anexo
			// starts with. Columns are looked up by name, so a result set without one of these
			// four columns makes the indexer throw.
			if (!Convert.IsDBNull(dr["IdDescripcion"]))
			{
				obj.IdDescripcion = Convert.ToInt32(dr["IdDescripcion"]);
			}
			

			

			// Catalogue, article and description are read with ToString(), so a non-text column
			// type still becomes a string.
			if (!Convert.IsDBNull(dr["IdCatalogo"]))
			{
				obj.IdCatalogo = dr["IdCatalogo"].ToString();
			}
			

			

			

			

			if (!Convert.IsDBNull(dr["IdArticulo"]))
			{
				obj.IdArticulo = dr["IdArticulo"].ToString();
			}
			

			

			

			

			

			if (!Convert.IsDBNull(dr["Descripcion_Anexo"]))
			{
				obj.Descripcion_Anexo = dr["Descripcion_Anexo"].ToString();
			}
			

			return obj;
		}



		/// <summary>
		/// Inserts each element in turn through insert, and each insert runs its own command. The
		/// per-row results, including -1, are not collected.
		/// </summary>
		public void save_list(List<IDescripcion_Anexos_vista> listDescripcionAnexo)
		{
			// The foreach casts each IDescripcion_Anexos_vista element to Desripcion_Anexo. An
			// element of any other type throws InvalidCastException when it is reached, after the
			// earlier elements have already been inserted.
			foreach (Desripcion_Anexo objDescripcionAnexo in listDescripcionAnexo)
			{
				this.insert(objDescripcionAnexo);
			}
		}

		/// <summary>
		/// Runs insert, update or delete from one method; a failure is recorded in a local
		/// DataQuery and rethrown as a new Exception carrying the message.
		/// </summary>
		public void Actualizacion(Desripcion_Anexo objDescripcion_Anexos,
								  TipoActualizacion OpcionActualizacion)
		{
			DataQuery Respuesta = new DataQuery();

			try
			{
				String StoreProcedure = string.Empty;

				// Picks the procedure from the requested operation: Adicionar inserts, Actualizar
				// updates, Eliminar deletes.
				switch (OpcionActualizacion)
				{
					case TipoActualizacion.Adicionar:
						StoreProcedure = "sp_Desripcion_AnexoInsert";
						break;

					case TipoActualizacion.Actualizar:
						StoreProcedure = "sp_Desripcion_AnexoUpdate";
						break;

					case TipoActualizacion.Eliminar:
						StoreProcedure = "sp_Desripcion_AnexoDelete";
						break;

					// An option outside the three listed cases records -1 and a message in the
					// local Respuesta.
					default:
						Respuesta.CodigoError = -1;
						Respuesta.MensajeError = "Opcion de Actualizacion No Definida. Objeto CEmpresas. Metodo Actualizacion";
						break;
				}

				// Builds a new connection from _ConexionData and stores it, with the command, in
				// the protected fields. This bypasses the getSqlCommandSP path used elsewhere.
				ObjConnection = new SqlConnection(_ConexionData);
				Objcommand = new SqlCommand(StoreProcedure, ObjConnection);
				ObjParam = new SqlParameter();
				Objcommand.CommandType = CommandType.StoredProcedure;

			
				// @IdDescripcion is bound as the key of the update or delete, but not as the
				// output of the insert; catalogue, article and text are bound except for delete.
				if (OpcionActualizacion != TipoActualizacion.Adicionar)
				{
					Objcommand.Parameters.AddWithValue("@IdDescripcion", objDescripcion_Anexos.IdDescripcion);
				}
				if (OpcionActualizacion != TipoActualizacion.Eliminar)
				{
					Objcommand.Parameters.AddWithValue("@IdCatalogo", objDescripcion_Anexos.IdCatalogo);
					Objcommand.Parameters.AddWithValue("@IdArticulo", objDescripcion_Anexos.IdArticulo);
					Objcommand.Parameters.AddWithValue("@Descripcion_Anexo", objDescripcion_Anexos.Descripcion_Anexo);
				}
				


				

				// The connection is opened just before execution and closed right after. The State
				// check below closes it if it is still not Closed.
				ObjConnection.Open();
				Objcommand.ExecuteNonQuery();
				ObjConnection.Close();

				if (ObjConnection.State != ConnectionState.Closed)
				{
					ObjConnection.Close();
				}
			}

			catch (Exception ex)
			{
				// The caller receives a plain Exception whose Message is the original one. The
				// original exception is not attached as InnerException.
				Respuesta.CodigoError = -1;
				Respuesta.MensajeError = ex.Message;
				throw new Exception(ex.Message);
			}
		}

		/// <summary>
		/// Returns true when LoadDynamically yields any row for the given catalogue, article and
		/// description text. Errors are rethrown as a new Exception carrying only the message.
		/// </summary>
		public bool existeRegistroRepetido(string IdCatalogo, string IdArticulo, string Descripcion_Anexo)
        {
            bool Exite = false;
            try
            {
                ObjConnection = new SqlConnection(_ConexionData);
                Objcommand = new SqlCommand("sp_Desripcion_AnexoLoadDynamically", ObjConnection);
                Objcommand.CommandType = CommandType.StoredProcedure;
				

				// The values are bound as given. Unlike selectBy, a null string here is not turned
				// into DBNull.
				Objcommand.Parameters.AddWithValue("@idcatalogo" ,IdCatalogo);
				Objcommand.Parameters.AddWithValue("@idarticulo" ,IdArticulo);
				// The description text is bound to @Descripcion_Anexo and @IdDescripcion is sent
				// as null.
				Objcommand.Parameters.AddWithValue("@IdDescripcion" ,DBNull.Value);
				Objcommand.Parameters.AddWithValue("@Descripcion_Anexo" ,Descripcion_Anexo);



                ObjConnection.Open();
                ObjReader = Objcommand.ExecuteReader();

                // HasRows is checked without calling Read(), so no row data is loaded. The reader
                // stays in ObjReader.
                if (ObjReader.HasRows)
                    Exite = true;
                else
                    Exite = false;

                ObjConnection.Close();
                
                if (ObjConnection.State != ConnectionState.Closed)
                {
                    ObjConnection.Close();
                }

                return Exite;
            }
            catch (Exception ex)
            {
                // Rethrows with the message only, as Actualizacion does.
                throw new Exception(ex.Message);
            }
        }

		/// <summary>
		/// Returns all rows for the catalogue and article pair. Returns null, not an empty list,
		/// when any row fails to load or the query itself fails. An empty list means there were no
		/// rows.
		/// </summary>
		public List<Desripcion_Anexo> selectByIdCatalogoIdArticulo(string idCatalogo, string idArticulo)
		{
			
			SqlDataReader dr = null;
			SqlCommand cmd = null;
			List<Desripcion_Anexo> lst = new List<Desripcion_Anexo>();

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexoLoadDynamically");

				// The two filter values are bound as given, and the unused key and description
				// filters are sent as DBNull.
				cmd.Parameters.AddWithValue("@IdCatalogo" ,idCatalogo);
				cmd.Parameters.AddWithValue("@idArticulo" ,idArticulo);
				cmd.Parameters.AddWithValue("@IdDescripcion" ,DBNull.Value);
				cmd.Parameters.AddWithValue("@Descripcion_Anexo" ,DBNull.Value);
				dr = cmd.ExecuteReader();

				while (dr.Read())
				{
					Desripcion_Anexo obj = null;
					// A row that cannot be mapped is reported through setError, and the method
					// returns null straight away. This discards the rows already added to lst, and
					// finally still runs.
					try
					{
						obj = loadDesripcion_Anexo(dr);

					}
					catch(Exception e)
					{
						setError(e,_message);
						return null;
					}
					lst.Add(obj);
				}

				return lst;


			}
			catch (Exception ex) 
			{
				setError(ex,_message);
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				this.closeDataReader(dr);
				checkOK();
			}

			// Reached only when setError returns after an error in the outer try.
			return null;
		}
		/// <summary>
		/// Calls sp_Desripcion_AnexodeleteALL with the catalogue and article values and returns the
		/// affected-row count. Returns -1 when setError returns after an error.
		/// </summary>
		public int deleteALL(string idcatalogo, string idarticulo)
		{
			
			SqlCommand cmd = null;

			try
			{
				cmd = getSqlCommandSP("sp_Desripcion_AnexodeleteALL");
				cmd.Parameters.AddWithValue("@idcatalogo",idcatalogo);
				cmd.Parameters.AddWithValue("@idarticulo" ,idarticulo);


				 return cmd.ExecuteNonQuery();
			}
			catch (Exception ex) 
			{
				setError(ex,_message);
			}
			finally
			{
				this.closeConnection();
				this.closeCmd(cmd);
				checkOK();
			}

			return -1;
		}

		/// <summary>
		/// Used only by Actualizacion and existeRegistroRepetido, which open their own connections
		/// from it. The other methods get their commands from the base class.
		/// </summary>
		private string _ConexionData = "Password=<password>;Persist Security Info=True;User ID=<user>;Data Source=dbserver.example\\SQLEXPRESS;Initial Catalog=exalpha2000;";

	}
}
