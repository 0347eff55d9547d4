/*
 * Adds a string extension that trims surrounding whitespace and returns an empty string for null.
 */
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;
using System;

namespace Privenex.Documentos
{
    public static class MetodosExtension
    {
        public static String SafeTrim(this String str) 
        {
            if (str != null)
            {
                return str.Trim();
            }
            return "";
        }

    }
}
