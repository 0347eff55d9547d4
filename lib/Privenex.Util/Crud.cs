using System;

namespace Privenex.Util.Crud
{
    /// <summary>Mode a dialog is opened in; the files spell one mode several ways, and those spellings share its value.</summary>
    public enum CRUD
    {
        None = 0,
        INSERT = 1, Insert = 1, Add = 1,
        UPDATE = 2, Update = 2, Edit = 2,
        DELETE = 3, Delete = 3,
        READ = 4, View = 4,
        SELECT = 5, Select = 5,
        MODIFY = 6,
        InsertFrom = 7
    }

    /// <summary>Toolbar buttons of the edit dialogs; each button's spellings share one bit.</summary>
    [Flags]
    public enum eToolBar
    {
        Open = 1, OPEN = 1, tlbOpen = 1,
        Insert = 2, NEW = 2, tlbInsert = 2,
        Delete = 4, DELETE = 4, tlbDelete = 4,
        Update = 8, UPDATE = 8, tlbUpdate = 8,
        Save = 16, SAVE = 16, tlbSave = 16,
        CLEAR = 32, tlbNavigator = 32,
        Search = 64, SEARCH = 64, tlbSearch = 64,
        Print = 128, PRINT = 128, tlbPrint = 128,
        Exit = 256, EXIT = 256, tlbSalir = 256,
        Select = 512, SELECT = 512, tlbSelect = 512,
        Email = 1024, EMAIL = 1024, tlbEmailGo = 1024,
        EditSchedule = 2048, EDITSCHEDULE = 2048, tlbEditSchedule = 2048,
        DeleteSchedule = 4096, DELETESCHEDULE = 4096, tlbDeleteSchedule = 4096,
        AddSchedule = 8192, ADDSCHEDULE = 8192, tlbAddSchedule = 8192,
        SaveToCollection = 16384,
        tlbAll = 32767
    }

    /// <summary>Values a form hands to the dialog it opens.</summary>
    public class Parameters
    {
    }

    /// <summary>A form that opens dialogs: they read its selected object and answer through cancel.</summary>
    public interface IParameters
    {
        void setSelectedObject(object value);
        object getSelectedObject();
        void setParameters(Parameters value);
        Parameters getParameters();
        void setParent(IParameters parent, CRUD paramMode);
        IParameters getParent();
        bool isCancel();
        void cancel(bool value);
    }

    /// <summary>A form whose selection filters a lookup: -1 means no selection.</summary>
    public interface ICRUD
    {
        int getID();
        int getID2();
    }
}
