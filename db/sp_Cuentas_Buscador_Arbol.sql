-- The accounts of a company in tree (account number) order, with the length of each number; only the imputable
-- ones when @SoloImputables is 1.
CREATE PROCEDURE sp_Cuentas_Buscador_Arbol
    @IdEmpresa int,
    @SoloImputables int = 0
AS
    SELECT Clave, CuentaNumero, CuentaNombre, Imputable, LEN(CuentaNumero) AS Largo_Idcuenta
    FROM cuentas
    WHERE IdEmpresa = @IdEmpresa AND (@SoloImputables = 0 OR Imputable = 'S')
    ORDER BY CuentaNumero
GO
