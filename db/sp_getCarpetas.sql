-- The folders of a company with their agent: only the open ones when @CarpetasAbiertas is 1, only those of agents of
-- @TipoAgente when it is given.
CREATE PROCEDURE sp_getCarpetas
    @IdEmpresa int,
    @CarpetasAbiertas int = 0,
    @TipoAgente int = NULL
AS
    SELECT c.Carpeta, a.Nombre AS NombreAgente, a.Cuit, c.Id_Agente, c.t_Anticipos, c.t_Compras, c.t_Rendiciones, c.t_Facturas,
           c.t_Proformas, c.FacturacionManual, c.CuitEmpresa, c.Estado, c.SoloCarpetas
    FROM carpetas c LEFT JOIN agentes a ON a.Generadorid = c.Id_Agente
    WHERE c.IdEmpresa = @IdEmpresa
      AND (@CarpetasAbiertas = 0 OR c.Estado = 0)
      AND (@TipoAgente IS NULL OR a.TipoAgente = @TipoAgente)
    ORDER BY c.Carpeta
GO
