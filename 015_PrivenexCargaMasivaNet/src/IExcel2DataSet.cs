/*
 * Defines the single operation shared by the workbook-to-DataSet readers.
 */
namespace Privenex.CargaMasiva.Net
{
    public interface IExcel2DataSet
    {
        System.Data.DataSet getDataSet();
    }
}
