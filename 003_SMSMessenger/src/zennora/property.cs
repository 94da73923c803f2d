/*
 * Holds values for the rest of the program as get/set properties, each backed by its own private
 * field, plus three static fields shared by all callers. designDetail keeps one instance and
 * writes FromDate and Todate through it, in "yyyyMMdd" order when given "dd/MM/yyyy". Connection
 * is the exception: its getter returns a fixed ODBC connection string.
 */
using System;
using System.Data;
using System.Data.Odbc;

namespace zennora
{ 
    class property
    {
        /// <summary>
        /// These are static, so one value is shared across the program. They are separate from the
        /// per-instance Username, Fdate and Tdate properties below.
        /// </summary>
        public static String username;
        public static String fdate;
        public static String tdate;
       

       
        private String _connection;
        private String _query;
        private DataSet _ds;
        private String _todate;
        private String _fromdate;
        private String _username;
        private String _tdate;
        private String _fdate;
        
        private OdbcDataReader _odbcreader;
        private DataTable _table;
        private DataRow _row;
        private string _status;
        private string _message;
        private string _messagetype;
        private string _unicode_message;
        private int _count;
        private int _counter;
        private string _buffer;
        private int _lcount;
        private int _lcountbuffer;
        private string _finalMessage;

         /// <summary>
         /// The getter always returns the same fixed connection string, whatever was last assigned
         /// through the setter.
         /// </summary>
         public String Connection
        {
            
            get { return "Driver={MySQL ODBC 3.51 Driver};Server=203.0.113.10;Database=smsdb;uid=<user>;pwd=<password>;option=3"; }
            set { _connection = value; }

        }
        public String Query
        {
            get { return _query; }
            set { _query = value; }
        }
        public DataSet Ds
        {
            get { return _ds; }
            set { _ds = value; }
        }
        /// <summary>
        /// Set by designDetail.change_todate to the reordered date text.
        /// </summary>
        public String Todate
        {
            get { return _todate; }
            set { _todate = value; }
        }
        /// <summary>
        /// Set by designDetail.change_fromdate to the reordered date text.
        /// </summary>
        public String FromDate
        {
            get { return _fromdate; }
            set { _fromdate = value; }
        }
        /// <summary>
        /// Stored per instance; the static username field is a different value.
        /// </summary>
        public String Username
        {
            get { return _username; }
            set { _username = value; }
        }
        /// <summary>
        /// Stored in the instance field _tdate; writing it does not change the static tdate.
        /// </summary>
        public String Tdate
        {
            get { return _tdate; }
            set { _tdate = value; }
        }
        /// <summary>
        /// Stored in the instance field _fdate; writing it does not change the static fdate.
        /// </summary>
        public String Fdate
        {
            get { return _fdate; }
            set { _fdate = value; }
        }
        public OdbcDataReader OdbcReader
        {
            get { return _odbcreader; }
            set { _odbcreader = value; }
        }
        public DataTable Table
        {
            get { return _table; }
            set { _table = value; }
        }
        public DataRow Row
        {
            get { return _row; }
            set { _row = value; }
        }

        public string Status
        {
            get { return _status; }
            set { _status = value; }
        }
        public string Message
        {
            get { return _message; }
            set { _message = value; }
        }
        public string Messagetype
        {
            get { return _messagetype; }
            set { _messagetype = value; }
        }
        public string Unicode_message
        {
            get { return _unicode_message; }
            set { _unicode_message = value; }
        }
        public int Count
        {
            get { return _count; }
            set { _count = value; }
        }
        public int Counter
        {
            get { return _counter; }
            set { _counter = value; }
        }
        public string Buffer
        {
            get { return _buffer; }
            set { _buffer = value; }
        }

        public int Lcount
        {
            get { return _lcount; }
            set { _lcount = value; }
        }
        public int Lcountbuffer
        {
            get { return _lcountbuffer; }
            set { _lcountbuffer = value; }
        }
        public string FinalMessage
        {
            get { return _finalMessage; }
            set { _finalMessage = value; }
        }
    }
}
