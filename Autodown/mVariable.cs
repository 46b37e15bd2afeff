/*
 * Keeps the connection settings and punch-processing logic of an attendance downloader that works
 * against SQL Server or an Access database; its ORACLE mode mostly runs no queries. MyAction
 * decrypts a '^'-separated configuration file through ReadDecriptFile and fills the server, user
 * and database fields, then CheckSqlDatabaseConnection builds G_ConString and test-opens it. Every
 * later data method reads G_ConString and switches on strDbtype. get_sms_config then loads SMS and
 * e-mail switches, templates and gateway or SMTP settings into fields, which insertPunchdata reads
 * for each punch record. insertPunchdata stores the punch (stored procedure, or sp_autodownloader
 * for Access), fills SMS templates into a gateway URL for SendMessage, mails through SendEmail or
 * Outlook, and appends an XML log line. Fields such as strSplitData, AccessDataAdapter and the
 * employee fields are scratch state that each processed record overwrites.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using System.Security.Cryptography;
using System.Text;
using System.Collections;
using System.IO;
using System.CodeDom;
using System.Data.OleDb;
using System.Timers;
using System.Net;
using CustomGridView;

using System.Runtime.InteropServices;
using System.Net.Mail;
using System.Xml;

using System.Net.NetworkInformation;

namespace Autodown
{
    /// <summary>
    /// The methods depend on call order: MyAction sets G_AplPath, strDbtype and G_ConString, which
    /// every query uses. get_sms_config sets the SMS and e-mail fields that insertPunchdata reads,
    /// so it has to run before insertPunchdata.
    /// </summary>
    public class mVariable
    {
        /// <summary>
        /// Connection string opened by every query method. MyAction and CheckSqlDatabaseConnection
        /// build it, in SQL Server or Jet OLE DB syntax to match strDbtype.
        /// </summary>
        public string G_ConString;
        public string G_strAppMode;
        public string G_TempVariableString;
        public DateTime G_Date;
        public string G_strDbServer;
        public string G_strAuthMode;
        public string G_strInstanceNm;
        public string G_strServerNm;
        public string G_strDbUserNm;
        public string G_strDBNm;
        public string G_strDbPassword;
        public string G_strDatabaseNm;
        public string G_strDbPath;
        /// <summary>
        /// Backend selector that the data methods test, mostly upper-cased. "SQL" and "ACCESS" run
        /// queries; "ORACLE" and any other value fall through without touching a database. MyAction
        /// replaces this "SQL" default with the value from the configuration file.
        /// </summary>
        public string strDbtype = "SQL";
        public string strOracle_Port;
        public bool G_blnInstance;

        /// <summary>
        /// Startup folder of the executable, set by MyAction. The configuration file, the ErrorLog
        /// and LogDetails folders and the e-mail logo path are all built from it.
        /// </summary>
        public string G_AplPath;
        public string gstrNoDevice;
        public System.Security.Cryptography.CryptoStream cStream;
        public System.Data.SqlClient.SqlConnection ObjCon;
        /// <summary>
        /// Scratch array holding the last split. MyAction, both insertPunchdata overloads and
        /// func_UpdateDeviceAliveTime each overwrite it, so it holds only the most recent record's
        /// fields.
        /// </summary>
        public object[] strSplitData;
        public bool myactionStatus;
        public bool blnConStatus;
        /// <summary>
        /// The 32-byte key and the 16-byte IV below are passed to Rijndael by both SaveEncriptFile
        /// and ReadDecriptFile. A file can be read back only with the same two arrays, so changing
        /// either makes existing configuration files unreadable.
        /// </summary>
        public byte[] key =
        {
           0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00,
        0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00
        };

        //define the Initialization Vector
        public byte[] iv =
        {
           0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00
        };
        public string strEmpCode;
        public string strEmpCard;
        public string strEmpName;
        public string strEmpBranch;
        public string strEmpDept;
        public string strEmpDesig;
        // attendance device details
        public string strDevCode;
        public string strDevSortNm;
        public string strDevNm;
        public string strDevLocation;
        public string strDevDirection;
        public string strDevCate;
        public string strConnType;
        public string strIpAddress;
        /// <summary>
        /// Overwritten by insertPunchdata with the verify-mode field of each punch record, which is
        /// then passed on to storage.
        /// </summary>
        public string strDevVerifyMod;
        public string strCompNm;
        public string strBrand;
        public string strProduct;
        public string strCommunication;
        public string strDevStatus;
        public string strUniqueId;
        public int intPortNum;
        public int intPassword;
        public int intCommPort;
        public int intbaudRate;
        public int IntCompId;
        public int intDevId;
        public int intConnectedPortNum;

        /// <summary>
        /// Filled by get_sms_config: Ds_SmsOpt holds the enabled App_Config ids and Ds_WebApi the
        /// gateway rows. Ds_ApiDtl holds the field_name/tag rows that insertPunchdata substitutes
        /// into the gateway URL. Ds_EmailOpt and Ds_EmailConfig hold the e-mail switch and the SMTP
        /// row.
        /// </summary>
        public DataSet Ds_SmsOpt;
        public DataSet Ds_WebApi;
        public DataSet Ds_ApiDtl;
        public DataSet Ds_SmsTmplt;
        public DataSet Ds_EmailOpt;
        public DataSet Ds_EmailConfig;

        /// <summary>
        /// Master switches set by get_sms_config. insertPunchdata sends SMS only when blnSmsOpt is
        /// true, and the temperature overload sends e-mail only when blnEmailOpt is true.
        /// </summary>
        public Boolean blnSmsOpt, blnEmailOpt;
        /// <summary>
        /// Gateway URL template and SMTP settings copied from the database by get_sms_config.
        /// strEmailPort is passed through Convert.ToInt32 at send time, so it must hold digits when
        /// e-mail is on.
        /// </summary>
        public string strWebApi, strEmailHost, strEmailUser, strEmailPwd, strEmailPort;
        #region " Variable Declare"

        public string strAplPath;

        #endregion


        #region "Variable Declare for Persistancy"

        public bool blnHome;                           // for yes or no     
        /// <summary>
        /// MyAction sets these from configuration fields 0 and 5 and then derives strDbtype from
        /// them, testing blnAccess first.
        /// </summary>
        public bool blnSqlServer, blnOracle, blnAccess;          // for database type
        public string strConstring;                    // to hold the connectionstring
        /// <summary>
        /// Recreated by InitializeDataAdapter before each Access query in sp_autodownloader.
        /// Because it is a field, sp_autodownloader fills through whatever InitializeDataAdapter
        /// stored last.
        /// </summary>
        private OleDbDataAdapter AccessDataAdapter;       //For Provide adapter of  Access database
        public DataSet DS_SMSTemplate;
        public DataSet DS_EmailTemplate;
        /// <summary>
        /// SMS templates filled by get_sms_config: strSMSTemplate from App_Config id 2,
        /// strLateArrSMSTemplate from id 15 and strEarlyDepSMSTemplate from id 16. They start empty
        /// and are appended to; an empty template means that kind of SMS is not sent.
        /// </summary>
        public string strSMSTemplate = "";
        public string strEarlyDepSMSTemplate = "";
        public string strLateArrSMSTemplate = "";
        /// <summary>
        /// E-mail template (template id 14) loaded by get_sms_config when e-mail is switched on. It
        /// stays null otherwise.
        /// </summary>
        public string strEmailTemplate;
        /// <summary>
        /// Punch time as dd/MM/yyyy HH:mm:ss text, built by insertPunchdata and reused in the
        /// summary, the XML log and e-mails.
        /// </summary>
        private string s_PunchDateReformat = "";
        private string strPreCardNo;            // to hold same cardno timediff
        private string strNewCardNo;            // to hold same cardno timediff
        private string SQL;
        private DateTime DatePrePunchTime;      // to hold punch_rec date time
        private DateTime DateNewPunchTime;      // to hold punch_rec date time diff

        #endregion
        public int intRecCount;
        #region "Email & sms"
        public Boolean blnEssl;
        private string strMessage, strMobile = String.Empty, strTlEmail = String.Empty;
        public string strSender;
        private String s_UserType, s_Pick_Or_Drop_Status;
        string strParentNm, stuName, s_PopupMessage, s_Sms_Alert, s_Email_Alert, s_StudentID, s_device_installed;
        string s_DriverID;
        /// <summary>
        /// Card number parsed from field 0 of a punch record. It is kept as a field so the Access
        /// call, the summary and the log can read it after parsing.
        /// </summary>
        int userId;
        string s_DynamicConStr;
        string s_SendSmsEmail;
        /// <summary>
        /// Employee details copied from columns 0 to 8 of the punch result row by insertPunchdata,
        /// in this order, except dev_code and dev_name.
        /// </summary>
        string employee_code, card_no, employee_name, branch, department, designation, punch_date, mobile_no, email, dev_code, dev_name;

        #endregion
        /* To Encript the file...*/
        public bool SaveEncriptFile(string FullPath, string data)
        {
            // Writes data as a single line of text through a Rijndael encryptor built from the key
            // and iv fields, so that ReadDecriptFile can recover it. FileMode.Create replaces any
            // existing file. Any failure, such as a missing folder or a locked file, returns false
            // instead of throwing.
            try
            {
                //Open the File   myaction.dll
                FileStream fsOpen = File.Open(FullPath, FileMode.Create);
                //This is the object you need to encrypt your file.
                //Create a new instance of the Rijndael class. This generates a new key and initialization vector.
                Rijndael RijndaelKeyGen = Rijndael.Create();

                //This padding ensures that the last block is a full block, hence it
                //won't be truncated during encryption. null padding can only be
                //applied on Strings in the UTF8 format, otherwise it will be truncated to zero.
                RijndaelKeyGen.Padding = PaddingMode.Zeros;

                //initialize the CryptoStream object
                CryptoStream cStream = new CryptoStream(fsOpen, 
                    RijndaelKeyGen.CreateEncryptor(this.key, this.iv),
                    CryptoStreamMode.Write);

                //initialize a new StreamWriter to write the encrypted text
                StreamWriter swEncryptedText = new StreamWriter(cStream);
                // WriteLine adds a newline before the zero padding that fills the last 16-byte
                // block. ReadDecriptFile's ReadLine stops at that newline, which keeps the padding
                // bytes out of the text read back.
                swEncryptedText.WriteLine(data);
                //close file handles
                swEncryptedText.Close();
                // Closing the writer already flushed the final padded block through cStream and
                // closed the streams under it. These calls repeat the close on streams already
                // closed by it.
                cStream.Close();
                fsOpen.Close();
                return true;
            }
            catch (Exception)
            {

                // Callers learn only success or failure; the exception itself is not reported.
                return false;
            }
        }
        /*To Read Decripted CEntents...*/
        public string ReadDecriptFile(string FullPath)
        {
            // Stays empty when the file is missing or decryption fails, so callers get an empty
            // string in both cases.
            string strData = "";
            //Open the File 
            if (File.Exists(FullPath) == true)
            {
                try
                {
                    // Only the first decrypted line is returned, matching the single WriteLine in
                    // SaveEncriptFile. If the decrypted stream holds no line at all, ReadLine
                    // returns null and so does this method.
                    FileStream fsOpen = File.Open(FullPath, FileMode.Open);
                    //This is the object you need to encrypt your file.
                    //Create a new instance of the Rijndael class. This generates a new key and initialization vector.
                    Rijndael RijndaelKeyGen = Rijndael.Create();
                    Queue strSplitData = new Queue();
                    //This padding ensures that the last block is a full block, hence it
                    //won't be truncated during encryption. null padding can only be
                    //applied on Strings in the UTF8 format, otherwise it will be truncated to zero.
                    RijndaelKeyGen.Padding = PaddingMode.Zeros;

                    //initialize the CryptoStream object
                    CryptoStream cStream = new CryptoStream(fsOpen,
                        RijndaelKeyGen.CreateDecryptor(this.key, this.iv),
                        CryptoStreamMode.Read);

                    //The CryptoStreamReader decrypts the data passed to it.
                    StreamReader cSreader = new StreamReader(cStream);


                    //prints out the decrypted version of the file.
                    strData = cSreader.ReadLine();

                    //Close the file handles
                    cSreader.Close();
                    cStream.Close();
                    fsOpen.Close();

                }
                catch (Exception ex)
                {
                    // Errors are shown in a message box with the method name appended and then
                    // swallowed; strData keeps the empty string.
                    MessageBox.Show(ex.Message + "ReadDecriptFile");
                }
            }
            return strData;
        }


        /*To Return A DataTable Object....*/
        public DataTable GetDataTable(string strSql)
        {
            // Runs strSql and loads every row into a new table. For a strDbtype other than SQL or
            // ACCESS no query runs, and the table comes back with no columns or rows. Exceptions
            // are not caught here and reach the caller.
            DataTable datTab1 = new DataTable();

            switch (strDbtype.ToUpper())
            {
                case "SQL":

                    SqlConnection ObjCon = new SqlConnection(G_ConString);
                    SqlCommand ObjSqlCmd = new SqlCommand(strSql, ObjCon);

                    if (ObjCon.State == ConnectionState.Closed)
                        ObjCon.Open();
                    SqlDataReader reader1 = ObjSqlCmd.ExecuteReader();

                    // DataTable.Load consumes the whole reader, so the connection can be closed
                    // right after.
                    datTab1.Load(reader1);
                    ObjCon.Close();
                    break;
                case "ACCESS":

                    OleDbConnection cn = new OleDbConnection(G_ConString);
                    OleDbCommand ObjSqlCmd1 = new OleDbCommand(strSql, cn);

                    if (cn.State == ConnectionState.Closed)
                        cn.Open();
                    OleDbDataReader reader = ObjSqlCmd1.ExecuteReader();

                    datTab1.Load(reader);
                    break;
            }


            return datTab1;
        }

        /*To Return A DataSet Object....*/
        public DataSet GetdataSet(string strSql)
        {
            // Each call opens its own connection, so no connection is shared between calls. The
            // SQL branch allows 60 seconds per command and the Access branch 30. For ORACLE or any
            // other value the DataSet has no tables, so a caller reading Tables[0] throws.
            DataSet SqlCusDtltbl = new DataSet();

            switch (strDbtype.ToUpper())
            {
                case "SQL" :
                    SqlConnection conn2 = new SqlConnection(G_ConString);
                    SqlCommand cmd2 = new SqlCommand(strSql, conn2);
                    cmd2.CommandTimeout = 60;
                    SqlDataAdapter Adapter = new SqlDataAdapter();
                    Adapter.SelectCommand = cmd2;
                    if (conn2.State == ConnectionState.Closed)
                        conn2.Open();
                    // Fill adds one table per result set, named Table, Table1 and so on; the
                    // callers here read Tables[0].
                    Adapter.Fill(SqlCusDtltbl);
                    conn2.Close();
                    break;
                case "ACCESS":
                    OleDbConnection cn = new OleDbConnection(G_ConString);
                    OleDbCommand cmd22 = new OleDbCommand(strSql, cn);
                    cmd22.CommandTimeout = 30;
                    OleDbDataAdapter Adapter2 = new OleDbDataAdapter();
                    Adapter2.SelectCommand = cmd22;
                    if (cn.State == ConnectionState.Closed)
                        cn.Open();
                    Adapter2.Fill(SqlCusDtltbl);
                    cn.Close();
                    break;
            }


            return SqlCusDtltbl;
        }

        /*To activate an action...*/
        public long ExecuteSQL(string strSql)
        {
            // Row count from ExecuteNonQuery, for example 3 when an UPDATE changes three rows. It
            // stays 0 when the query fails or when strDbtype is neither SQL nor ACCESS.
            long IRCount = 0;
            try
            {
                SqlConnection conn2;
                SqlCommand cmd2;

                OleDbConnection cn;
                OleDbCommand cmd22;

                switch (strDbtype.ToUpper())
                {
                    case "SQL":

                        conn2 = new SqlConnection(G_ConString);
                        cmd2 = new SqlCommand(strSql, conn2);
                        if (conn2.State == ConnectionState.Closed) conn2.Open();
                        cmd2.CommandText = strSql;
                        IRCount = cmd2.ExecuteNonQuery();
                        cmd2.Dispose();
                        conn2.Close();
                        break;
                    case "ACCESS":
                        cn = new OleDbConnection(G_ConString);
                        cmd22 = new OleDbCommand(strSql, cn);
                        if (cn.State == ConnectionState.Closed) cn.Open();
                        cmd22.CommandText = strSql;
                        IRCount = cmd22.ExecuteNonQuery();
                        cmd22.Dispose();
                        cn.Close();
                        break;
                }
            }
            catch (Exception ex)
            {
                // The query text and connection string are shown in the message, then the error is
                // swallowed, so the caller sees only a count of 0.
                MessageBox.Show(ex.Message + "ExecuteSQL , query- " + strSql + " , conn str - " + G_ConString);
            }
            return IRCount;
        }
        /* To Return A DataRow Object... */
        public DataRow GetRow(string strSql)
        {
            DataSet Ds = new DataSet();
            try
            {
                switch (strDbtype.ToUpper())
                {
                    case "ORACLE":
                        break;
                    case "SQL":
                        // The adapter opens and closes its own connection from the connection
                        // string for the Fill.
                        SqlDataAdapter ada = new SqlDataAdapter(strSql, G_ConString);
                        ada.Fill(Ds);
                        break;
                    case "ACCESS":
                        OleDbDataAdapter ada1 = new OleDbDataAdapter(strSql, G_ConString);
                        ada1.Fill(Ds);
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            // The query must return at least one row, otherwise Rows[0] throws. For ORACLE no
            // table was filled, so Tables[0] throws instead.
            return Ds.Tables[0].Rows[0];
        }

        /* To read the connection settings and check the database connection... */
        public bool MyAction()
        {
            // Returns true only when the connection check succeeds, or when parsing fails with an
            // index-out-of-range error.
            try
            {
                // Set first because every file and folder path in this class is built from it.
                G_AplPath = System.Windows.Forms.Application.StartupPath;
                if (File.Exists(G_AplPath + "\\start_up.ini") == false)
                {
                    MessageBox.Show("Connection configuration file not found.", "Configuration Error");
                    frm_DBConfig objDBConfig = new frm_DBConfig();
                    objDBConfig.ShowDialog();
                    // Application.Exit does not end this method. Execution continues to
                    // CheckSqlDatabaseConnection below, where the still-null G_strDbServer makes
                    // ToUpper throw, and the catch returns false.
                    System.Windows.Forms.Application.Exit();
                }
                else
                {
                    myactionStatus = true;
                    string strConfigData = ReadDecriptFile(G_AplPath + "\\start_up.ini");
                    // Fields are '^'-separated. String.Split always yields at least one element,
                    // so the Length checks below always pass. An empty file gives one empty field,
                    // then strSplitData[5] throws and the catch returns true.
                    this.strSplitData = strConfigData.Split('^');
                    if (strSplitData.Length > 0)
                    {
                        // Field 0 equal to ACCESS selects Access with the database folder in field
                        // 1. Otherwise field 5 equal to ORACLE selects Oracle, and anything else
                        // is SQL Server.
                        if (strSplitData[0].ToString() == "ACCESS")
                        {
                            blnAccess = true;
                            blnSqlServer = false;
                            blnOracle = false;
                            strDbtype = "ACCESS";
                            G_strDbServer = "ACCESS";
                            G_strDbPath = strSplitData[1].ToString();
                        }
                        else if (strSplitData[5].ToString() == "ORACLE")
                        {
                            blnSqlServer = false;
                            blnOracle = true;
                            strDbtype = "ORACLE";
                        }
                        else
                        {
                            blnOracle = false;
                            blnSqlServer = true;
                            strDbtype = "SQL";
                        }
                    }
                    // The flags set above choose which field layout is read next. blnAccess is
                    // tested first and is never cleared by the other branches.
                    if (blnAccess == true)
                    {
                        strDbtype = "ACCESS";
                    }
                    else if (blnSqlServer == true)
                    {
                        strDbtype = "SQL";
                        if (strSplitData.Length > 0)
                        {
                            // SQL Server layout: 0 server type, 1 authentication mode, 2 instance,
                            // 3 server name, 4 user, 5 password, 7 database name. Field 6 is not
                            // read. Fewer than eight fields throws inside this block, which the
                            // catch turns into true without testing a connection.
                            G_strDbServer = strSplitData[0].ToString();
                            G_strAuthMode = strSplitData[1].ToString();
                            G_strInstanceNm = strSplitData[2].ToString();
                            G_strServerNm = strSplitData[3].ToString();
                            G_strDbUserNm = strSplitData[4].ToString();
                            G_strDbPassword = strSplitData[5].ToString();
                            G_strDBNm = strSplitData[7].ToString();
                            // If the database field holds one of the server-type words, the fixed
                            // default database name is used instead.
                            if (G_strDBNm == "SQL SERVER" || G_strDBNm == "ACCESS" || G_strDBNm == "ORACLE")
                            {
                                G_strDBNm = "Dalrabex_Att";
                            }
                            if (G_strInstanceNm.ToString() != "NO" && G_strInstanceNm.ToString() != "")
                            {
                                G_ConString = "server=" + G_strServerNm + "\\" + G_strInstanceNm.ToString() + ";Initial Catalog=" + G_strDBNm + ";User ID=" + G_strDbUserNm + ";Password=" + G_strDbPassword + ";Integrated Security=false;";
                            }
                            else
                            {
                                G_ConString = "server=" + G_strServerNm + ";Initial Catalog=" + G_strDBNm + ";User ID=" + G_strDbUserNm + ";Password=" + G_strDbPassword + ";Integrated Security=false;";
                            }
                        }
                    }
                    else
                    {
                        strDbtype = "ORACLE";
                        if (strSplitData.Length > 0)
                        {
                            // Oracle layout: 0 server, 1 user, 2 password, 3 port, 4 instance, 5
                            // server type. No connection string is built for this mode.
                            G_strServerNm = strSplitData[0].ToString();
                            G_strDbUserNm = strSplitData[1].ToString();
                            G_strDbPassword = strSplitData[2].ToString();
                            strOracle_Port = strSplitData[3].ToString();
                            G_strInstanceNm = strSplitData[4].ToString();
                            G_strDbServer = strSplitData[5].ToString();
                            G_strDatabaseNm = "DalraBex_Att";
                        }
                    }
                }
                // Both outcomes are stored in blnConStatus. CheckSqlDatabaseConnection rebuilds
                // G_ConString for SQL and Access before testing it.
                if (CheckSqlDatabaseConnection() == true)
                {
                    blnConStatus = true;
                    return true;
                }
                blnConStatus = false;
                return false;
            }
            catch (Exception ex)
            {
                // Only an index-out-of-range error counts as success, as from a configuration line
                // with too few fields; the test compares the exception's message text, not its
                // type. Every other exception returns false.
                if (ex.Message == "Index was outside the bounds of the array.")
                {
                    return true;
                }
                return false;
            }
        }

        /* To build the connection string and check the connection... */
        public bool CheckSqlDatabaseConnection()
        {
            // Returns true only after a connection actually opens. Every failure shows a message
            // box and returns false.
            bool blnConnected = false;
            // Access is also chosen when G_strDbServer is empty. G_strDbServer must not be null
            // here, because ToUpper is called on it first.
            if (G_strDbServer.ToUpper() == "ACCESS" | G_strDbServer == string.Empty)
            {
                G_strDbPassword = "DB_PASSWORD_PLACEHOLDER";
                // Jet 4.0 OLE DB connection to a fixed file name inside G_strDbPath, opened with
                // the database password assigned on the line above.
                G_ConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + G_strDbPath + "\\dalrabex_att.mdb;Jet OLEDB:Engine Type=5;  Jet OLEDB:Database Password=" + G_strDbPassword + ";";
                // The using block closes the test connection whether or not Open succeeds.
                // OleDbException (bad path or file) and other exceptions show different messages.
                using (OleDbConnection cn = new OleDbConnection(G_ConString))
                {
                    try
                    {
                        cn.Open();
                        blnConnected = true;
                    }
                    catch (OleDbException)
                    {
                        MessageBox.Show("Sorry...! Could Connect to Database path", "Try Again", MessageBoxButtons.OK);
                    }
                    catch (Exception)
                    {
                        MessageBox.Show("Sorry...! Could Connect to server", "Try Again", MessageBoxButtons.OK);
                    }
                }
                return blnConnected;
            }
            // For SQL Server the string is rebuilt from the parsed fields. WINDOWS authentication
            // uses Trusted_Connection with no user or password; any other mode uses User ID and
            // Password.
            if (G_strDbServer.ToUpper() == "SQL")
            {
                // Unlike MyAction, only NO counts as "no instance" here. An empty instance name
                // therefore leaves a trailing backslash after the server name.
                if (G_strInstanceNm.ToUpper() != "NO")
                {
                    if (G_strAuthMode.ToUpper() == "WINDOWS")
                    {
                        G_ConString = "server=" + G_strServerNm.ToString() + "\\" + G_strInstanceNm.ToString() + ";Trusted_Connection=true;Initial Catalog=" + G_strDBNm + ";";
                    }
                    else
                    {
                        G_ConString = "server=" + G_strServerNm + "\\" + G_strInstanceNm.ToString() + ";Initial Catalog=" + G_strDBNm + ";User ID=" + G_strDbUserNm + ";Password=" + G_strDbPassword + ";Integrated Security=false;";
                    }
                }
                else if (G_strAuthMode.ToUpper() == "WINDOWS")
                {
                    G_ConString = "server=" + G_strServerNm + ";Trusted_Connection=true;Initial Catalog=" + G_strDBNm + ";";
                }
                else
                {
                    G_ConString = "server=" + G_strServerNm + ";Initial Catalog=" + G_strDBNm + ";User ID=" + G_strDbUserNm + ";Password=" + G_strDbPassword + ";Integrated Security=false;";
                }
            }
            // Reached for SQL and for any other server type. With ORACLE, whatever G_ConString
            // already holds is tried as a SQL Server connection string.
            SqlConnection sqlCon = null;
            sqlCon = new SqlConnection(G_ConString);
            try
            {
                sqlCon.Open();
                blnConnected = true;
                sqlCon.Close();
            }
            catch (Exception)
            {
                MessageBox.Show("A network-related or instance-specific error occurred while establishing a connection to SQL Server", "Sql Server was not found or was not accessible", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                GC.Collect();
                GC.WaitForPendingFinalizers();
                // After forcing a garbage collection and waiting for finalizers, the frm_DBConfig
                // form is shown modally. This call still returns false whatever happens in the
                // form.
                frm_DBConfig objDBConfig = new frm_DBConfig();
                objDBConfig.ShowDialog();
            }
            return blnConnected;
        }

        public byte[] GetBytes(string str)
        {
            // Copies the raw UTF-16 code units, two bytes per character in the machine's byte
            // order, with no encoding step or terminator. On little-endian hardware "AB" becomes
            // 0x41 0x00 0x42 0x00. GetString below reverses it.
            byte[] bytes = new byte[str.Length * 2];
            System.Buffer.BlockCopy(str.ToCharArray(), 0, bytes, 0, bytes.Length);
            return bytes;
        }

        public string GetString(byte[] bytes)
        {
            // n bytes become n/2 characters. An odd byte count makes BlockCopy throw
            // ArgumentException, because the copy would run one byte past the char buffer.
            char[] chars = new char[bytes.Length / 2];
            System.Buffer.BlockCopy(bytes, 0, chars, 0, bytes.Length);
            return new string(chars);
        }

        #region "Function "

        public bool insertPunchdata(ref string strPunch, ref Boolean eleavatedHigherTemperature)
        {
            // Parses one '^'-separated punch record, stores it and sends any configured SMS and
            // e-mail. It also writes the XML log, replaces strPunch with a display summary and
            // sets eleavatedHigherTemperature from field 9. Returns true once the punch is stored,
            // even if a later step fails.
            int deviceId = 0;
            string punchtime = "";
            string s_wherecon = "";
            UInt32 _tranId = 0;
            bool IsPunchData = false;
            string[] strSplit_time;
            DateTime punch_time;
            byte[] buffer1 = new byte[8191];
            string punchPhotostatus;
            string s_dev_sno = null;
            string s_attStatus = null;
            string s_antipass = null;
            decimal s_temperature = 0;
            s_PopupMessage = "";
          


            // A null record returns false before anything is stored, and strPunch stays null.
            if (strPunch != null)
                this.strSplitData = strPunch.ToString().Split('^');
            else
                return false;


            try
            {

                if (strSplitData.Length > 0)
                {
                    // Fields: 0 card number (Int32), 1 punch date-time, 2 device id (Int32), 3
                    // verify mode, 4 transaction id (UInt32), 5 photo ("Photo=No" or Base64), 6
                    // device serial, 7 attendance status, 8 antipass, 9 temperature, which may be
                    // empty. A parse error or a missing field jumps to the catch, which logs it.
                    userId = Convert.ToInt32(strSplitData[0]);// card number
                    punchtime = strSplitData[1].ToString(); // date and time
                    // Convert.ToDateTime uses the current culture, so field 1 must be in a format
                    // that culture accepts.
                    punch_time = Convert.ToDateTime(punchtime);
                    deviceId = Convert.ToInt32(strSplitData[2]); // device id
                    strDevVerifyMod = strSplitData[3].ToString(); // verify mode
                    _tranId = Convert.ToUInt32(strSplitData[4].ToString());
                    punchPhotostatus = strSplitData[5].ToString();
                    // An empty photo field makes this size -1, which throws OverflowException into
                    // the catch before the Photo=No test runs.
                    buffer1 = new byte[punchPhotostatus.Length - 1];
                    if (punchPhotostatus == "Photo=No")
                    {
                        // With no photo the buffer holds the two ASCII bytes of "0x". The SQL path
                        // sends DBNull instead, but the Access path stores these bytes.
                        buffer1 = System.Text.Encoding.ASCII.GetBytes("0x");
                    }
                    else
                    {
                        // Any other value must be valid Base64, otherwise FormatException sends
                        // control to the catch.
                        buffer1 = Convert.FromBase64String(punchPhotostatus);
                    }
                    s_dev_sno = strSplitData[6].ToString();
                    s_attStatus = strSplitData[7].ToString();
                    s_antipass = strSplitData[8].ToString(); //for antipass
                    // Example: "37.5" or "38.1" sets the flag true and "36.9" sets it false. An
                    // empty field leaves s_temperature at 0 and the flag false. Both conversions
                    // use the current culture's decimal separator.
                    if (strSplitData[9].ToString().Length > 0)
                    {
                        s_temperature = Convert.ToDecimal(strSplitData[9].ToString());
                        var s_alertThreshold = "37.5";
                        eleavatedHigherTemperature = false;

                        if ((Convert.ToDouble(strSplitData[9].ToString()) >= Convert.ToDouble(s_alertThreshold)))
                        {
                            eleavatedHigherTemperature = true;

                        }
                        else
                        {
                            eleavatedHigherTemperature = false;
                        }
                    }
                    else
                    {
                        eleavatedHigherTemperature = false;
                    }
                    DataRow row = null;
                    DataRow row2 = null;
                    // Only SQL and ACCESS store the punch and produce a row. For ORACLE or any
                    // other value, row stays null and row[2] below throws into the catch, so false
                    // is returned.
                    switch (strDbtype.ToUpper())
                    {
                        case "ORACLE":
                            break;
                        case "SQL":
                            // The stored procedure stores the punch and returns the
                            // employee-details row that the code below reads by column index.
                            s_wherecon = "sp_autodownloader";


                           

                             // SqlDataAdapter.Fill opens punchConnection itself and closes it
                             // again afterwards, so no explicit Open is needed.
                             var data = new DataSet();

                            var punchConnection = new SqlConnection(this.G_ConString);
                           
                            var cmd = new SqlCommand(s_wherecon, punchConnection);
                            cmd.CommandType = System.Data.CommandType.StoredProcedure;

                            cmd.Parameters.Add("@cardno", System.Data.SqlDbType.VarChar).Value = userId;
                            cmd.Parameters.Add("@att_punchRecDate", System.Data.SqlDbType.DateTime).Value = punchtime;
                            cmd.Parameters.Add("@deviceid", System.Data.SqlDbType.VarChar).Value = deviceId;
                            cmd.Parameters.Add("@dev_verify", System.Data.SqlDbType.VarChar).Value = strDevVerifyMod;
                            if (punchPhotostatus == "Photo=No")
                            {
                                // A missing photo goes in as database NULL. Otherwise the decoded
                                // bytes go in a varbinary parameter of unlimited size (-1).
                                cmd.Parameters.Add("@punch_img", System.Data.SqlDbType.VarBinary, -1).Value = DBNull.Value;
                            }
                            else
                            {
                                cmd.Parameters.Add("@punch_img", System.Data.SqlDbType.VarBinary, -1).Value = buffer1;
                            }
                            cmd.Parameters.Add("@tran_id", System.Data.SqlDbType.BigInt).Value = _tranId;
                          
                            cmd.Parameters.Add("@dev_Sno", System.Data.SqlDbType.VarChar).Value = s_dev_sno;
                            cmd.Parameters.Add("@att_status", System.Data.SqlDbType.VarChar).Value = s_attStatus;
                            cmd.Parameters.Add("@antipass", System.Data.SqlDbType.VarChar).Value = s_antipass;
                            cmd.Parameters.Add("@temperature", System.Data.SqlDbType.Float).Value = s_temperature;
                            
                            try
                            {
                                // strDbtype is already SQL inside this case, so only the SQL
                                // branch of this inner switch runs.
                                switch (strDbtype.ToUpper())
                                {
                                    case "ORACLE":
                                        break;
                                    case "SQL":
                                        var da = new SqlDataAdapter(cmd);
                                        da.Fill(data);

                                        break;
                                    case "ACCESS":
                                        break;
                                    default:
                                        break;
                                }
                            }
                            catch (Exception ex)
                            {
                                throw ex;
                            }
                            // The procedure must return at least one row. An empty result throws
                            // here and the method reports the punch as not stored.
                            row = data.Tables[0].Rows[0];




                             // SP_SendSMS runs only when a late-arrival or early-departure
                             // template is configured. Otherwise row2 stays null, and the template
                             // checks further down never read it in that case.
                             if (strLateArrSMSTemplate != "" || strEarlyDepSMSTemplate != "")

                            {
                            s_wherecon = "SP_SendSMS";

                            var santaData = new DataSet();
                            var santaConnection = new SqlConnection(this.G_ConString);
                            var santacmd = new SqlCommand(s_wherecon, santaConnection);
                            santacmd.CommandType = System.Data.CommandType.StoredProcedure;
                            // Same inputs as the first call minus the temperature. Its first row
                            // supplies Late_Arrival_Min, IsArrDepFlag and the shift columns used
                            // by the late and early templates.
                            santacmd.Parameters.Add("@cardno", System.Data.SqlDbType.VarChar).Value = userId;
                            santacmd.Parameters.Add("@att_punchRecDate", System.Data.SqlDbType.DateTime).Value = punchtime;
                            santacmd.Parameters.Add("@deviceid", System.Data.SqlDbType.VarChar).Value = deviceId;
                            santacmd.Parameters.Add("@dev_verify", System.Data.SqlDbType.VarChar).Value = strDevVerifyMod;
                            if (punchPhotostatus == "Photo=No")
                            {
                                santacmd.Parameters.Add("@punch_img", System.Data.SqlDbType.VarBinary, -1).Value = DBNull.Value;
                            }
                            else
                            {
                                santacmd.Parameters.Add("@punch_img", System.Data.SqlDbType.VarBinary, -1).Value = buffer1;
                            }
                            santacmd.Parameters.Add("@tran_id", System.Data.SqlDbType.BigInt).Value = _tranId;
                            santacmd.Parameters.Add("@dev_Sno", System.Data.SqlDbType.VarChar).Value = s_dev_sno;
                            santacmd.Parameters.Add("@att_status", System.Data.SqlDbType.VarChar).Value = s_attStatus;
                            santacmd.Parameters.Add("@antipass", System.Data.SqlDbType.VarChar).Value = s_antipass;

                            try
                            {
                                switch (strDbtype.ToUpper())
                                {
                                    case "ORACLE":
                                        break;
                                    case "SQL":
                                        var san = new SqlDataAdapter(santacmd);
                                        san.Fill(santaData);

                                        break;
                                    case "ACCESS":
                                        break;
                                    default:
                                        break;
                                }
                            }
                            catch (Exception ex)
                            {
                                throw ex;
                            }
                            row2 = santaData.Tables[0].Rows[0];
                            }
                            // Set once the store succeeds. Later failures in SMS, logging or
                            // e-mail do not reset it.
                            IsPunchData = true;
                            break;
                        case "ACCESS":
                            // Access has no stored procedure, so this class's sp_autodownloader
                            // performs the steps over OLE DB and returns its summary in the Result
                            // table. row2 is never set on this path.
                            row = sp_autodownloader(this.G_ConString, this.userId.ToString(), punch_time, deviceId.ToString(), this.strDevVerifyMod, buffer1, "ACCESS", _tranId, s_dev_sno, s_attStatus, s_antipass,s_temperature).Tables["Result"].Rows[0];
                            IsPunchData = true;
                            break;
                        default:
                            break;
                    }







                    // The stored procedure and the Access Result table both put Employee_Code,
                    // Card_no, Employee_Name, Branch, Department, Designation, Punch_Date,
                    // mobile_no and email in columns 0 to 8. A name of NA, the Access default when
                    // no employee matches the card, skips the SMS block.
                    employee_name = row[2].ToString();
                    if (employee_name.Trim().ToUpper() != "NA")
                    {
                        employee_code = row[0].ToString();
                        card_no = row[1].ToString();
                        branch = row[3].ToString();
                        department = row[4].ToString();
                        designation = row[5].ToString();
                        punch_date = row[6].ToString();
                        mobile_no = row[7].ToString();
                        email = row[8].ToString();

                        // Rebuilds the raw punch text as day/month/year. For yyyy-MM-dd HH:mm:ss
                        // the split gives yyyy, MM and "dd HH:mm:ss"; characters 0-1 of the third
                        // part give the day and index 3 onward gives the time, producing
                        // dd/MM/yyyy HH:mm:ss. Text with fewer than two '-' throws into the catch.
                        strSplit_time = punchtime.ToString().Split('-');
                        this.s_PunchDateReformat = strSplit_time[2].ToString().Substring(0, 2).PadLeft(2, '0');
                        s_PunchDateReformat = s_PunchDateReformat + "/" + strSplit_time[1].ToString().ToString().PadLeft(2, '0');
                        s_PunchDateReformat = (s_PunchDateReformat + "/" + strSplit_time[0].ToString());
                        s_PunchDateReformat = (s_PunchDateReformat + " " + strSplit_time[2].ToString().Substring(3, strSplit_time[2].ToString().Length - 3));
                        strMobile = mobile_no;
                        s_StudentID = row[1].ToString();
                        string strWebApiBaseUrl = null;
                        string strWebApiFieldNm = null;
                        string strWebApiTag = null;
                        // The whole SMS block sits under an empty catch. A failure stops the
                        // remaining messages without changing the return value.
                        if (blnSmsOpt == true)
                        {
                            try
                            {
                                // Only trimmed mobile lengths of 10, 21, 32 and so on up to 98 (10
                                // plus a multiple of 11) send anything. Any other length sends no
                                // SMS, including 2 for the Access default NA.
                                switch (strMobile.Trim().Length)
                                {
                                    case 10:
                                    case 21:
                                    case 32:
                                    case 43:
                                    case 54:
                                    case 65:
                                    case 76:
                                    case 87:
                                    case 98:
                                        int intApi_CNT = 0;
                                        if (this.strSMSTemplate != "")
                                        {
                                            // Each message starts from a fresh copy of the gateway
                                            // URL. For each Ds_ApiDtl row, a Recipient or To tag
                                            // replaces that row's field_name in the URL with the
                                            // mobile number. A Message tag fills the template and
                                            // puts the URI-escaped text in place of field_name.
                                            strWebApiBaseUrl = strWebApi;
                                            strMessage = strSMSTemplate;
                                            if (Ds_ApiDtl.Tables[0].Rows.Count > 0)
                                            {
                                                intApi_CNT = 0;
                                                for (intApi_CNT = 0; intApi_CNT <= Ds_ApiDtl.Tables[0].Rows.Count - 1; intApi_CNT++)
                                                {
                                                    strWebApiFieldNm = Ds_ApiDtl.Tables[0].Rows[intApi_CNT]["field_name"].ToString();
                                                    strWebApiTag = Ds_ApiDtl.Tables[0].Rows[intApi_CNT]["tag"].ToString();
                                                    if (strWebApiTag.ToUpper() == "Recipient".ToUpper() | strWebApiTag.ToUpper() == "To".ToUpper())
                                                    {
                                                        strWebApiBaseUrl = strWebApiBaseUrl.Replace(strWebApiFieldNm, strMobile);
                                                    }
                                                    else if (strWebApiTag.ToUpper() == "Message".ToUpper())
                                                    {
                                                        strMessage = strMessage.Replace("<<Employee Name>>", row["Employee_Name"].ToString()).Replace("<<Employee Code>>", row["Employee_Code"].ToString()).Replace("<<Punch Time>>", row["Punch_Date"].ToString()).Replace("<<Card No.>>", row["Card_no"].ToString()).Replace("<<Branch>>", row["Branch"].ToString()).Replace("<<Department>>", row["Department"].ToString()).Replace("<<Designation>>", row["Designation"].ToString());
                                                        strWebApiBaseUrl = strWebApiBaseUrl.Replace(strWebApiFieldNm, System.Uri.EscapeDataString(strMessage));
                                                    }
                                                }

                                                // Every '<' is removed from the final URL, so an
                                                // unfilled placeholder such as <<X>> is sent as X>>.
                                                // The gateway reply is discarded, and nothing is
                                                // sent when Ds_ApiDtl has no rows.
                                                SendMessage(strWebApiBaseUrl.Replace("<", ""));
                                            }
                                        }

                                        // A late-arrival SMS needs the template, a
                                        // Late_Arrival_Min other than 00:00 and IsArrDepFlag N
                                        // from the SP_SendSMS row. The template test comes first,
                                        // so row2 is only read when SP_SendSMS ran on the SQL
                                        // path. On the Access path row2 is null, and a configured
                                        // template throws here into the empty catch.
                                        if (strLateArrSMSTemplate != "" && strLateArrSMSTemplate != "" && row2["Late_Arrival_Min"].ToString() != "00:00" && row2["IsArrDepFlag"].ToString() == "N")
                                        {
                                            strWebApiBaseUrl = strWebApi;
                                            strMessage = strLateArrSMSTemplate;
                                            if (Ds_ApiDtl.Tables[0].Rows.Count > 0)
                                            {
                                                intApi_CNT = 0;
                                                for (intApi_CNT = 0; intApi_CNT <= Ds_ApiDtl.Tables[0].Rows.Count - 1; intApi_CNT++)
                                                {
                                                    strWebApiFieldNm = Ds_ApiDtl.Tables[0].Rows[intApi_CNT]["field_name"].ToString();
                                                    strWebApiTag = Ds_ApiDtl.Tables[0].Rows[intApi_CNT]["tag"].ToString();
                                                    if (strWebApiTag.ToUpper() == "Recipient".ToUpper() | strWebApiTag.ToUpper() == "To".ToUpper())
                                                    {
                                                        strWebApiBaseUrl = strWebApiBaseUrl.Replace(strWebApiFieldNm, strMobile);
                                                    }
                                                    else if (strWebApiTag.ToUpper() == "Message".ToUpper())
                                                    {
                                                        strMessage = strMessage.Replace("<<Employee Name>>", row2["Employee_Name"].ToString()).Replace("<<Employee Code>>", row2["Employee_Code"].ToString()).Replace("<<Punch Time>>", row2["Punch_Date"].ToString()).Replace("<<Card No.>>", row2["Card_no"].ToString()).Replace("<<Branch>>", row2["Branch"].ToString()).Replace("<<Department>>", row2["Department"].ToString()).Replace("<<Designation>>", row2["Designation"].ToString()).Replace("<<Late Arrival Minute>>", row2["Late_Arrival_Min"].ToString()).Replace("<<Attendance Month>>", row2["Attendance_Month"].ToString()).Replace("<<Shift Start>>", row2["Shift_Start"].ToString()).Replace("<<Shift End>>", row2["Shift_End"].ToString()).Replace("<<Shift>>", row2["Shift_Name"].ToString());
                                                        // Unlike the punch SMS above, this message goes into
                                                        // the URL without URI escaping.
                                                        strWebApiBaseUrl = strWebApiBaseUrl.Replace(strWebApiFieldNm, strMessage);
                                                    }
                                                }

                                                SendMessage(strWebApiBaseUrl.Replace("<", ""));
                                            }
                                        }

                                        // The early-departure SMS tests the same Late_Arrival_Min
                                        // column but requires IsArrDepFlag Y.
                                        if (strEarlyDepSMSTemplate != "" && strEarlyDepSMSTemplate != "" && row2["Late_Arrival_Min"].ToString() != "00:00" && row2["IsArrDepFlag"].ToString() == "Y")
                                        {
                                            strWebApiBaseUrl = strWebApi;
                                            strMessage = strEarlyDepSMSTemplate;
                                            if (Ds_ApiDtl.Tables[0].Rows.Count > 0)
                                            {
                                                intApi_CNT = 0;
                                                for (intApi_CNT = 0; intApi_CNT <= Ds_ApiDtl.Tables[0].Rows.Count - 1; intApi_CNT++)
                                                {
                                                    strWebApiFieldNm = Ds_ApiDtl.Tables[0].Rows[intApi_CNT]["field_name"].ToString();
                                                    strWebApiTag = Ds_ApiDtl.Tables[0].Rows[intApi_CNT]["tag"].ToString();
                                                    if (strWebApiTag.ToUpper() == "Recipient".ToUpper() | strWebApiTag.ToUpper() == "To".ToUpper())
                                                    {
                                                        strWebApiBaseUrl = strWebApiBaseUrl.Replace(strWebApiFieldNm, strMobile);
                                                    }
                                                    else if (strWebApiTag.ToUpper() == "Message".ToUpper())
                                                    {
                                                        strMessage = strMessage.Replace("<<Employee Name>>", row2["Employee_Name"].ToString()).Replace("<<Employee Code>>", row2["Employee_Code"].ToString()).Replace("<<Punch Time>>", row2["Punch_Date"].ToString()).Replace("<<Card No.>>", row2["Card_no"].ToString()).Replace("<<Branch>>", row2["Branch"].ToString()).Replace("<<Department>>", row2["Department"].ToString()).Replace("<<Designation>>", row2["Designation"].ToString()).Replace("<<Late Arrival Minute>>", row2["Late_Arrival_Min"].ToString()).Replace("<<Attendance Month>>", row2["Attendance_Month"].ToString()).Replace("<<Shift Start>>", row2["Shift_Start"].ToString()).Replace("<<Shift End>>", row2["Shift_End"].ToString()).Replace("<<Shift>>", row2["Shift_Name"].ToString());
                                                        strWebApiBaseUrl = strWebApiBaseUrl.Replace(strWebApiFieldNm, strMessage);
                                                    }
                                                }

                                                SendMessage(strWebApiBaseUrl.Replace("<", ""));
                                            }
                                        }
                                        break;
                                }
                            }
                            catch (Exception)
                            {
                            }
                        }
                    }
                    // The summary returned through strPunch gets a temperature line only when a
                    // positive temperature was read.
                    if (Convert.ToDouble(s_temperature) > 0)
                    {
                        strPunch = "    Name : " + employee_name + "\n\n    Card No : " + userId.ToString() + "\n\n    Punch Time : " + s_PunchDateReformat.ToString() + "\n\n    Device ID : " + deviceId.ToString() + "\n\n    Temperature : " + s_temperature;
                    }
                    else
                    {
                        strPunch = "    Name : " + employee_name + "\n\n    Card No : " + userId.ToString() + "\n\n    Punch Time : " + s_PunchDateReformat.ToString() + "\n\n    Device ID : " + deviceId.ToString();
                    }
                    // One XML log line per stored punch, written before any e-mail is attempted.
                    // Its result is not checked.
                    WriteLog_EmailSMS_Attendance(userId.ToString(), employee_name, s_PunchDateReformat.ToString(), deviceId.ToString(), _tranId.ToString());
                    // Mail goes to the e-mail column of the result row. strSender must be exactly
                    // SMTP or OUTLOOK2007; any other value sends nothing. Both senders catch their
                    // own errors and leave the message in strErrMsg, which is not read here.
                    if (blnEmailOpt == true)
                    {
                        string strErrMsg = "";
                        string strTmplOutput = "Mr. " + employee_name.ToString() + " is reached at office dalrabex : " + s_PunchDateReformat.ToString();
                        if (strSender == "SMTP" )
                            SendEmail(strEmailHost, strEmailUser, strEmailPwd, email, "", "", "DalraBex Real Time Attendance", strTmplOutput, "", ref strErrMsg,s_PunchDateReformat, Convert.ToInt32(strEmailPort), "DalraBex-No-Reply");
                        else if (strSender == "OUTLOOK2007")
                        sendEMailOutlook7(email, "DalraBex Real Time Attendance", strTmplOutput, "", ref strErrMsg, s_PunchDateReformat, "DalraBex-No-Reply");
                    }
                }
            }
            catch (Exception ex)
            {
                // Errors are appended to the daily file under ErrorLog, and the folder is created
                // on first use. The message names the last procedure tried.
                if (Directory.Exists(G_AplPath + "\\ErrorLog") == true)
                {
                    ErrorLog(G_AplPath + "\\ErrorLog\\ErrorLog.txt", ex.Message + "insertPunchdata() , query:- " + s_wherecon);
                }
                else
                {
                    Directory.CreateDirectory(G_AplPath + "\\ErrorLog");
                    ErrorLog(G_AplPath + "\\ErrorLog\\ErrorLog.txt", ex.Message + "insertPunchdata() , query:- " + s_wherecon);
                }
                // Still true when the failure happened after the punch was stored.
                return IsPunchData;
            }
            return IsPunchData;
        }

        public bool insertPunchdata(ref string strPunch)
        {
            // Same flow as the overload above, for records without a temperature field. It reads
            // only nine fields, calls the 11-argument sp_autodownloader on the Access path, never
            // sends e-mail and does not URI-escape the first SMS message.
            int deviceId = 0;
            string punchtime = "";
            string s_wherecon = "";
            UInt32 _tranId = 0;
            bool IsPunchData = false;
            string[] strSplit_time;
            DateTime punch_time;
            byte[] buffer1 = new byte[8191];
            string punchPhotostatus;
            string s_dev_sno = null;
            string s_attStatus = null;
            string s_antipass = null;
            s_PopupMessage = "";

            if (strPunch != null)
                this.strSplitData = strPunch.ToString().Split('^');
            else
                return false;


            try
            {

                if (strSplitData.Length > 0)
                {
                    userId = Convert.ToInt32(strSplitData[0]);// card number
                    punchtime = strSplitData[1].ToString(); // date and time
                    punch_time = Convert.ToDateTime(punchtime);
                    deviceId = Convert.ToInt32(strSplitData[2]); // device id
                    strDevVerifyMod = strSplitData[3].ToString(); // verify mode
                    _tranId = Convert.ToUInt32(strSplitData[4].ToString());
                    punchPhotostatus = strSplitData[5].ToString();
                    // No array is sized from the photo length here. An empty photo field reaches
                    // FromBase64String, which returns an empty array for an empty string.
                    if (punchPhotostatus == "Photo=No")
                    {
                        buffer1 = System.Text.Encoding.ASCII.GetBytes("0x");
                    }
                    else
                    {
                        buffer1 = Convert.FromBase64String(punchPhotostatus);
                    }
                    s_dev_sno = strSplitData[6].ToString();
                    s_attStatus = strSplitData[7].ToString();
                    s_antipass = strSplitData[8].ToString(); //for antipass
                    DataRow row = null;
                    DataRow row2 = null;
                    switch (this.strDbtype.ToUpper())
                    {
                        case "ORACLE":
                            break;
                        case "SQL":
                            s_wherecon = "sp_autodownloader";

                            var data = new DataSet();
                            var myConnection = new SqlConnection(this.G_ConString);
                            var myCommand = new SqlCommand(s_wherecon, myConnection);
                            myCommand.CommandType = System.Data.CommandType.StoredProcedure;
                            myCommand.Parameters.Add("@cardno", System.Data.SqlDbType.VarChar).Value = userId;
                            myCommand.Parameters.Add("@att_punchRecDate", System.Data.SqlDbType.DateTime).Value = punchtime;
                            myCommand.Parameters.Add("@deviceid", System.Data.SqlDbType.VarChar).Value = deviceId;
                            myCommand.Parameters.Add("@dev_verify", System.Data.SqlDbType.VarChar).Value = strDevVerifyMod;
                            if (punchPhotostatus == "Photo=No")
                            {
                                myCommand.Parameters.Add("@punch_img", System.Data.SqlDbType.VarBinary, -1).Value = DBNull.Value;
                            }
                            else
                            {
                                myCommand.Parameters.Add("@punch_img", System.Data.SqlDbType.VarBinary, -1).Value = buffer1;
                            }
                            myCommand.Parameters.Add("@tran_id", System.Data.SqlDbType.BigInt).Value = _tranId;
                            myCommand.Parameters.Add("@dev_Sno", System.Data.SqlDbType.VarChar).Value = s_dev_sno;
                            myCommand.Parameters.Add("@att_status", System.Data.SqlDbType.VarChar).Value = s_attStatus;
                            myCommand.Parameters.Add("@antipass", System.Data.SqlDbType.VarChar).Value = s_antipass;

                            try
                            {
                                switch (this.strDbtype.ToUpper())
                                {
                                    case "ORACLE":
                                        break;
                                    case "SQL":
                                        var da = new SqlDataAdapter(myCommand);
                                        da.Fill(data);

                                        break;
                                    default:
                                        break;
                                }
                            }
                            catch (Exception ex)
                            {
                                throw ex;
                            }
                            // As in the other overload, an empty procedure result throws here and
                            // the method returns false.
                            row = data.Tables[0].Rows[0];
                            if (strLateArrSMSTemplate != "" || strEarlyDepSMSTemplate != "")

                            {
                            s_wherecon = "SP_SendSMS";

                            var santaData = new DataSet();
                            var santaConnection = new SqlConnection(this.G_ConString);
                            var santacmd = new SqlCommand(s_wherecon, santaConnection);
                            santacmd.CommandType = System.Data.CommandType.StoredProcedure;
                            santacmd.Parameters.Add("@cardno", System.Data.SqlDbType.VarChar).Value = userId;
                            santacmd.Parameters.Add("@att_punchRecDate", System.Data.SqlDbType.DateTime).Value = punchtime;
                            santacmd.Parameters.Add("@deviceid", System.Data.SqlDbType.VarChar).Value = deviceId;
                            santacmd.Parameters.Add("@dev_verify", System.Data.SqlDbType.VarChar).Value = strDevVerifyMod;
                            if (punchPhotostatus == "Photo=No")
                            {
                                santacmd.Parameters.Add("@punch_img", System.Data.SqlDbType.VarBinary, -1).Value = DBNull.Value;
                            }
                            else
                            {
                                santacmd.Parameters.Add("@punch_img", System.Data.SqlDbType.VarBinary, -1).Value = buffer1;
                            }
                            santacmd.Parameters.Add("@tran_id", System.Data.SqlDbType.BigInt).Value = _tranId;
                            santacmd.Parameters.Add("@dev_Sno", System.Data.SqlDbType.VarChar).Value = s_dev_sno;
                            santacmd.Parameters.Add("@att_status", System.Data.SqlDbType.VarChar).Value = s_attStatus;
                            santacmd.Parameters.Add("@antipass", System.Data.SqlDbType.VarChar).Value = s_antipass;

                            try
                            {
                                switch (strDbtype.ToUpper())
                                {
                                    case "ORACLE":
                                        break;
                                    case "SQL":
                                        var san = new SqlDataAdapter(santacmd);
                                        san.Fill(santaData);

                                        break;
                                    case "ACCESS":
                                        break;
                                    default:
                                        break;
                                }
                            }
                            catch (Exception ex)
                            {
                                throw ex;
                            }
                            row2 = santaData.Tables[0].Rows[0];
                            }
                            IsPunchData = true;
                            break;
                        case "ACCESS":
                            // Access path without temperature; its Result table has the same
                            // column order that is read below.
                            row = sp_autodownloader(this.G_ConString, this.userId.ToString(), punch_time, deviceId.ToString(), this.strDevVerifyMod, buffer1, "ACCESS", _tranId, s_dev_sno, s_attStatus, s_antipass).Tables["Result"].Rows[0];
                            IsPunchData = true;
                            break;
                        default:
                            break;
                    }







                    // Same index layout as the other overload: 0 code, 1 card, 2 name, 3 branch, 4
                    // department, 5 designation, 6 punch date, 7 mobile, 8 email.
                    employee_name = row[2].ToString();
                    if (employee_name.Trim().ToUpper() != "NA")
                    {
                        employee_code = row[0].ToString();
                        card_no = row[1].ToString();
                        branch = row[3].ToString();
                        department = row[4].ToString();
                        designation = row[5].ToString();
                        punch_date = row[6].ToString();
                        mobile_no = row[7].ToString();
                        email = row[8].ToString();

                        // Same yyyy-MM-dd split into dd/MM/yyyy time as the temperature overload.
                        strSplit_time = punchtime.ToString().Split('-');
                        this.s_PunchDateReformat = strSplit_time[2].ToString().Substring(0, 2).PadLeft(2, '0');
                        s_PunchDateReformat = s_PunchDateReformat + "/" + strSplit_time[1].ToString().ToString().PadLeft(2, '0');
                        s_PunchDateReformat = (s_PunchDateReformat + "/" + strSplit_time[0].ToString());
                        s_PunchDateReformat = (s_PunchDateReformat + " " + strSplit_time[2].ToString().Substring(3, strSplit_time[2].ToString().Length - 3));
                        strMobile = mobile_no;
                        s_StudentID = row[1].ToString();
                        string strWebApiBaseUrl = null;
                        string strWebApiFieldNm = null;
                        string strWebApiTag = null;
                        if (blnSmsOpt == true)
                        {
                            try
                            {
                                switch (strMobile.Trim().Length)
                                {
                                    case 10:
                                    case 21:
                                    case 32:
                                    case 43:
                                    case 54:
                                    case 65:
                                    case 76:
                                    case 87:
                                    case 98:
                                        int intApi_CNT = 0;
                                        if (this.strSMSTemplate != "")
                                        {
                                            strWebApiBaseUrl = strWebApi;
                                            strMessage = strSMSTemplate;
                                            if (Ds_ApiDtl.Tables[0].Rows.Count > 0)
                                            {
                                                intApi_CNT = 0;
                                                for (intApi_CNT = 0; intApi_CNT <= Ds_ApiDtl.Tables[0].Rows.Count - 1; intApi_CNT++)
                                                {
                                                    strWebApiFieldNm = Ds_ApiDtl.Tables[0].Rows[intApi_CNT]["field_name"].ToString();
                                                    strWebApiTag = Ds_ApiDtl.Tables[0].Rows[intApi_CNT]["tag"].ToString();
                                                    if (strWebApiTag.ToUpper() == "Recipient".ToUpper() | strWebApiTag.ToUpper() == "To".ToUpper())
                                                    {
                                                        strWebApiBaseUrl = strWebApiBaseUrl.Replace(strWebApiFieldNm, strMobile);
                                                    }
                                                    else if (strWebApiTag.ToUpper() == "Message".ToUpper())
                                                    {
                                                        strMessage = strMessage.Replace("<<Employee Name>>", row["Employee_Name"].ToString()).Replace("<<Employee Code>>", row["Employee_Code"].ToString()).Replace("<<Punch Time>>", row["Punch_Date"].ToString()).Replace("<<Card No.>>", row["Card_no"].ToString()).Replace("<<Branch>>", row["Branch"].ToString()).Replace("<<Department>>", row["Department"].ToString()).Replace("<<Designation>>", row["Designation"].ToString());
                                                        // Here the message goes into the URL unescaped,
                                                        // unlike the temperature overload's punch SMS.
                                                        strWebApiBaseUrl = strWebApiBaseUrl.Replace(strWebApiFieldNm, strMessage);
                                                    }
                                                }

                                                SendMessage(strWebApiBaseUrl.Replace("<", ""));
                                            }
                                        }

                                        if (strLateArrSMSTemplate != "" && strLateArrSMSTemplate != "" && row2["Late_Arrival_Min"].ToString() != "00:00" && row2["IsArrDepFlag"].ToString() == "N")
                                        {
                                            strWebApiBaseUrl = strWebApi;
                                            strMessage = strLateArrSMSTemplate;
                                            if (Ds_ApiDtl.Tables[0].Rows.Count > 0)
                                            {
                                                intApi_CNT = 0;
                                                for (intApi_CNT = 0; intApi_CNT <= Ds_ApiDtl.Tables[0].Rows.Count - 1; intApi_CNT++)
                                                {
                                                    strWebApiFieldNm = Ds_ApiDtl.Tables[0].Rows[intApi_CNT]["field_name"].ToString();
                                                    strWebApiTag = Ds_ApiDtl.Tables[0].Rows[intApi_CNT]["tag"].ToString();
                                                    if (strWebApiTag.ToUpper() == "Recipient".ToUpper() | strWebApiTag.ToUpper() == "To".ToUpper())
                                                    {
                                                        strWebApiBaseUrl = strWebApiBaseUrl.Replace(strWebApiFieldNm, strMobile);
                                                    }
                                                    else if (strWebApiTag.ToUpper() == "Message".ToUpper())
                                                    {
                                                        strMessage = strMessage.Replace("<<Employee Name>>", row2["Employee_Name"].ToString()).Replace("<<Employee Code>>", row2["Employee_Code"].ToString()).Replace("<<Punch Time>>", row2["Punch_Date"].ToString()).Replace("<<Card No.>>", row2["Card_no"].ToString()).Replace("<<Branch>>", row2["Branch"].ToString()).Replace("<<Department>>", row2["Department"].ToString()).Replace("<<Designation>>", row2["Designation"].ToString()).Replace("<<Late Arrival Minute>>", row2["Late_Arrival_Min"].ToString()).Replace("<<Attendance Month>>", row2["Attendance_Month"].ToString()).Replace("<<Shift Start>>", row2["Shift_Start"].ToString()).Replace("<<Shift End>>", row2["Shift_End"].ToString()).Replace("<<Shift>>", row2["Shift_Name"].ToString());
                                                        strWebApiBaseUrl = strWebApiBaseUrl.Replace(strWebApiFieldNm, strMessage);
                                                    }
                                                }

                                                SendMessage(strWebApiBaseUrl.Replace("<", ""));
                                            }
                                        }

                                        if (strEarlyDepSMSTemplate != "" && strEarlyDepSMSTemplate != "" && row2["Late_Arrival_Min"].ToString() != "00:00" && row2["IsArrDepFlag"].ToString() == "Y")
                                        {
                                            strWebApiBaseUrl = strWebApi;
                                            strMessage = strEarlyDepSMSTemplate;
                                            if (Ds_ApiDtl.Tables[0].Rows.Count > 0)
                                            {
                                                intApi_CNT = 0;
                                                for (intApi_CNT = 0; intApi_CNT <= Ds_ApiDtl.Tables[0].Rows.Count - 1; intApi_CNT++)
                                                {
                                                    strWebApiFieldNm = Ds_ApiDtl.Tables[0].Rows[intApi_CNT]["field_name"].ToString();
                                                    strWebApiTag = Ds_ApiDtl.Tables[0].Rows[intApi_CNT]["tag"].ToString();
                                                    if (strWebApiTag.ToUpper() == "Recipient".ToUpper() | strWebApiTag.ToUpper() == "To".ToUpper())
                                                    {
                                                        strWebApiBaseUrl = strWebApiBaseUrl.Replace(strWebApiFieldNm, strMobile);
                                                    }
                                                    else if (strWebApiTag.ToUpper() == "Message".ToUpper())
                                                    {
                                                        strMessage = strMessage.Replace("<<Employee Name>>", row2["Employee_Name"].ToString()).Replace("<<Employee Code>>", row2["Employee_Code"].ToString()).Replace("<<Punch Time>>", row2["Punch_Date"].ToString()).Replace("<<Card No.>>", row2["Card_no"].ToString()).Replace("<<Branch>>", row2["Branch"].ToString()).Replace("<<Department>>", row2["Department"].ToString()).Replace("<<Designation>>", row2["Designation"].ToString()).Replace("<<Late Arrival Minute>>", row2["Late_Arrival_Min"].ToString()).Replace("<<Attendance Month>>", row2["Attendance_Month"].ToString()).Replace("<<Shift Start>>", row2["Shift_Start"].ToString()).Replace("<<Shift End>>", row2["Shift_End"].ToString()).Replace("<<Shift>>", row2["Shift_Name"].ToString());
                                                        strWebApiBaseUrl = strWebApiBaseUrl.Replace(strWebApiFieldNm, strMessage);
                                                    }
                                                }

                                                SendMessage(strWebApiBaseUrl.Replace("<", ""));
                                            }
                                        }
                                        break;
                                }
                            }
                            catch (Exception)
                            {
                            }
                        }
                    }
                    // This overload's summary never includes a temperature line.
                    strPunch = "    Name : " + employee_name + "\n\n    Card No : " + userId.ToString() + "\n\n    Punch Time : " + s_PunchDateReformat.ToString() + "\n\n    Device ID : " + deviceId.ToString();

                    WriteLog_EmailSMS_Attendance(userId.ToString(), employee_name, s_PunchDateReformat.ToString(), deviceId.ToString(), _tranId.ToString());

                }
            }
            catch (Exception ex)
            {
                if (Directory.Exists(G_AplPath + "\\ErrorLog") == true)
                {
                    ErrorLog(G_AplPath + "\\ErrorLog\\ErrorLog.txt", ex.Message + "insertPunchdata() , query:- " + s_wherecon);
                }
                else
                {
                    Directory.CreateDirectory(G_AplPath + "\\ErrorLog");
                    ErrorLog(G_AplPath + "\\ErrorLog\\ErrorLog.txt", ex.Message + "insertPunchdata() , query:- " + s_wherecon);
                }
                return IsPunchData;
            }
            return IsPunchData;
        }


        public void func_UpdateDeviceAliveTime(string strPunch)
        {
            // Marks a device as connected with the current time, using a '~'-separated record
            // whose field 1 is the device serial and field 2 the device id (Int32). All errors are
            // swallowed.
            string s_wherecon = "";
            int deviceId = 0;
            string serialno = null;
            string s_connstr = null;
            // A null record keeps strSplitData from the previous parse, so the serial and id of
            // whatever record was split last are used.
            if (strPunch != null)
                strSplitData = strPunch.ToString().Split('~');
            try
            {


                // Field 0 is not read. With only two fields, index 2 throws into the empty catch.
                if (strSplitData.Length > 1)
                {
                    serialno = strSplitData[1].ToString();
                    deviceId = Convert.ToInt32(strSplitData[2].ToString());

                    s_connstr = G_ConString;
                    DataTable dtbl = new DataTable();
                    // Unlike the other methods this switch is case-sensitive, so strDbtype must be
                    // exactly SQL or ACCESS.
                    switch (strDbtype)
                    {

                        case "SQL":
                            // The serial is passed as a parameter while the integer device id is
                            // written into the text. ExecuteReader runs the procedure without
                            // reading any rows.
                            s_wherecon = "exec SP_UPDATE_tblfkdevicestatus @dev_sno," + deviceId + " ";
                            SqlConnection cn = new SqlConnection(s_connstr);
                            SqlCommand cmd = new SqlCommand(s_wherecon, cn);
                            cmd.Parameters.AddWithValue("@dev_sno", serialno);
                            if (cn.State == ConnectionState.Closed)
                            {
                                cn.Open();
                            }
                            cmd.ExecuteReader();
                            cn.Close();
                            cn.Dispose();
                            break;
                        case "ACCESS":
                            // Access matches on the serial when one was sent, otherwise on the
                            // device id.
                            if (serialno != "")
                            {

                                s_wherecon = "update tbl_fkdevice_status set connected = 1, last_update_time = NOW() ,last_update_fk_time  = NOW() where dev_sno = ?";
                            }
                            else
                            {
                                s_wherecon = "update tbl_fkdevice_status set connected = 1, last_update_time = NOW() ,last_update_fk_time  = NOW() where device_id = '" + deviceId + "' ";

                            }
                            OleDbConnection cn1 = new OleDbConnection(this.G_ConString);
                            try
                            {
                                OleDbCommand cmd1 = new OleDbCommand();
                                cn1.Open();
                                cmd1.Connection = cn1;
                                cmd1.CommandText = s_wherecon.ToString();
                                if (serialno != "")
                                {
                                    // OLE DB binds parameters by position, so this value fills the
                                    // single ? whatever its name.
                                    cmd1.Parameters.AddWithValue("@dev_sno", serialno);
                                }
                                cmd1.ExecuteNonQuery();
                                cn1.Close();
                                cn1.Dispose();
                            }
                            catch (Exception)
                            {
                            }
                            finally
                            {
                                // Runs on both success and failure, so the connection is released
                                // even when the update throws into the empty catch.
                                if (cn1 != null)
                                    cn1.Dispose();
                            }
                            break;
                        default:
                            break;

                    }

                }
            }
            catch (Exception)
            {
            }

        }


        /// <summary>
        /// To decrypt the given data using 3DES algorithm
        /// </summary>
        /// <param name="Message">Encrypted Text</param>
        /// <returns>Text data</returns>
        public string DecryptString(string Message)
        {
            // Decrypts Base64 text produced by TripleDES in ECB mode with PKCS7 padding, keyed by
            // the MD5 hash of a fixed passphrase. The plain bytes are read as UTF-8.
            byte[] Results;
            System.Text.UTF8Encoding UTF8 = new System.Text.UTF8Encoding();

            // Step 1. We hash the passphrase using MD5
            // We use the MD5 hash generator as the result is a 128 bit byte array
            // which is a valid length for the TripleDES encoder we use below

            MD5CryptoServiceProvider HashProvider = new MD5CryptoServiceProvider();
            // MD5 gives 16 bytes, a length TripleDES accepts as a two-part key.
            byte[] TDESKey = HashProvider.ComputeHash(UTF8.GetBytes("PASSPHRASE_PLACEHOLDER"));

            // Step 2. Create a new TripleDESCryptoServiceProvider object
            TripleDESCryptoServiceProvider TDESAlgorithm = new TripleDESCryptoServiceProvider();

            // Step 3. Setup the decoder
            TDESAlgorithm.Key = TDESKey;
            // ECB uses no IV, so only the key has to match the encrypting side.
            TDESAlgorithm.Mode = CipherMode.ECB;
            TDESAlgorithm.Padding = PaddingMode.PKCS7;

            // Step 4. Convert the input string to a byte[]
            byte[] DataToDecrypt = Convert.FromBase64String(Message);

            // Step 5. Attempt to decrypt the string
            try
            {
                // Invalid Base64 has already thrown FormatException above. A wrong key or damaged
                // data throws CryptographicException here when the padding check fails, and the
                // finally still clears both providers.
                ICryptoTransform Decryptor = TDESAlgorithm.CreateDecryptor();
                Results = Decryptor.TransformFinalBlock(DataToDecrypt, 0, DataToDecrypt.Length);
            }
            finally
            {
                // Clear the TripleDes and Hashprovider services of any sensitive information
                TDESAlgorithm.Clear();
                HashProvider.Clear();
            }

            // Step 6. Return the decrypted string in UTF8 format
            return UTF8.GetString(Results);
        }

        /* To save a punch into the Access database and return the punch details... */
        public DataSet sp_autodownloader(string connectionString, string cardno, DateTime att_punchRecDate, string deviceid, string dev_verify, byte[] punch_img, [Optional, DefaultParameterValue("ACCESS")] string strDbType, UInt32 _tranId, string s_dev_sno, string s_attStatus, string s_antipass, decimal s_temperature)
        {
            // Access version of the stored procedure. In one transaction it looks up the employee
            // by card and the device by code, inserts the punch into the accepted or denied table,
            // and gathers contact and employee details into a one-row Result table that
            // insertPunchdata reads by column index.
            DataSet dsResult = null;
            dsResult = new DataSet();
            // s_PunchMonth and s_PunchTime below are joined with this culture separator.
            string strDateSep = GetDateSeparator();
            int intAplUserId = 0;
            // Text values are quote-doubled because they are concatenated into the SQL below.
            cardno = EscapeSqlText(cardno);
            s_dev_sno = EscapeSqlText(s_dev_sno);
            s_attStatus = EscapeSqlText(s_attStatus);
            s_antipass = EscapeSqlText(s_antipass);
            string s_DevCode = EscapeSqlText(deviceid);
            string s_VerifyMode = EscapeSqlText(dev_verify);
            // Defaults used when a lookup finds nothing: employee 0, company 0, shift 0, location
            // 1, and NA for the text fields. They end up in the insert and in the Result row.
            string s_EmployeeId = "0";
            string s_CompId = "0";
            string s_DevLocation = "1";
            string s_DevDirection = "NA";
            string s_DevName = "NA";
            string s_DevSno = "NA";
            string s_ShiftId = "0";
            string s_EmpCode = "NA";
            string s_EmpName = "NA";
            string s_Branch = "NA";
            string s_Department = "NA";
            string s_Designation = "NA";
            string s_Mobile = "NA";
            string s_Email = "NA";
            // Holds only year, month and day of the punch, for the Punch_month column.
            string s_PunchMonth = att_punchRecDate.Year.ToString() + strDateSep + att_punchRecDate.Month.ToString() + strDateSep + att_punchRecDate.Day.ToString();
            // No zero padding, and seconds are forced to 00: hour 9 and minute 5 give "9:5:00".
            // Under a '/' culture, month 3 and day 5 give "<year>/3/5".
            string s_PunchTime = att_punchRecDate.Year.ToString() + strDateSep + att_punchRecDate.Month.ToString() + strDateSep + att_punchRecDate.Day.ToString() + "   " + att_punchRecDate.Hour.ToString() + ":" + att_punchRecDate.Minute.ToString() + ":00";
            string s_DeviceTable = "DEVICE_INFO";
            string s_AttTable;

            using (OleDbConnection cn = new OleDbConnection(connectionString))
            {
                OleDbCommand cmd = new OleDbCommand();
                OleDbTransaction trans = null;
                cn.Open();
                // All statements below share this transaction, and Commit is the last step. An
                // exception before it leaves the using block, whose close of the connection rolls
                // the transaction back, so no partial insert remains.
                trans = cn.BeginTransaction();
                cmd.Connection = cn;
                cmd.Transaction = trans;
                // The photo parameter is added once and stays on the reused command for every
                // statement. Only the insert text refers to @punch_img.
                cmd.Parameters.Add("@punch_img", OleDbType.LongVarBinary, punch_img.Length).Value = punch_img;

                // If several employees share the card number, the first row returned is used.
                cmd.CommandText = "select iif(isnull(employee_id),0,employee_id) as employee_id,iif(isnull(comp_id),0,comp_id) as comp_id,iif(isnull(shift_id),0,shift_id) as shift_id from employees where card_no='" + cardno.ToString() + "'";
                // Points the shared AccessDataAdapter at cmd, which the next Fill reads. It is
                // repeated before every Fill.
                InitializeDataAdapter(cmd, "ACCESS");
                AccessDataAdapter.Fill(dsResult, "employee");
                if (dsResult.Tables["employee"].Rows.Count > 0)
                {
                    s_EmployeeId = dsResult.Tables["employee"].Rows[0]["employee_id"].ToString();
                    s_CompId = dsResult.Tables["employee"].Rows[0]["comp_id"].ToString();
                    s_ShiftId = dsResult.Tables["employee"].Rows[0]["shift_id"].ToString();
                }

                cmd.CommandText = "select iif(isnull(Dev_Location),1,Dev_Location) as Dev_Location ,trim(iif(isnull(Dev_Direction),'NA',Dev_Direction)) as Dev_Direction ,dev_name as Dev_Name,iif(isnull(dev_sno),'NA',dev_sno) as dev_sno from " + s_DeviceTable + " where Dev_Code= '" + s_DevCode.ToString() + "'";
                InitializeDataAdapter(cmd, "ACCESS");
                AccessDataAdapter.Fill(dsResult, "Device_Info");
                if (dsResult.Tables["Device_Info"].Rows.Count > 0)
                {
                    s_DevLocation = EscapeSqlText(dsResult.Tables["Device_Info"].Rows[0]["Dev_Location"].ToString());
                    s_DevDirection = EscapeSqlText(dsResult.Tables["Device_Info"].Rows[0]["Dev_Direction"].ToString());
                    s_DevName = EscapeSqlText(dsResult.Tables["Device_Info"].Rows[0]["Dev_Name"].ToString());
                    s_DevSno = EscapeSqlText(dsResult.Tables["Device_Info"].Rows[0]["Dev_sno"].ToString());
                }

                s_AttTable = "";
                // The punch goes to Tran_DeviceAttRec when the serial sent by the device matches
                // the stored one or is empty, and to Tran_DeviceAttRec_denied otherwise. A device
                // code missing from DEVICE_INFO leaves the stored serial at NA, so any non-empty
                // serial from such a device is denied.
                if (s_dev_sno == s_DevSno || s_dev_sno == "")
                {
                    s_AttTable = "Tran_DeviceAttRec";
                }
                else
                {
                    s_AttTable = "Tran_DeviceAttRec_denied";
                }

                // Punch_Tag is Device and Aprved_Tag is D. Att_PunchDownDate is the insert time
                // from now(), Apl_userid is always 0, and the temperature is inserted as quoted
                // text of the decimal.
                cmd.CommandText = "insert into " + s_AttTable + "(Punch_month,Emp_id,Card_Number,Att_PunchDownDate, Att_PunchRecDate,Dev_Id,Dev_Location,Punch_RawDate,Dev_Verify,Punch_Tag,Aprved_Tag,comp_id, punch_img,Dev_Direction,Apl_userid,tran_id,shift_id, dev_sno,att_status,antipass,temperature)  values( cdate('"
                    + s_PunchMonth + "')," + s_EmployeeId + ",'" + cardno.ToString() + "',cdate(now()), cdate('" + s_PunchTime + "'),'" + s_DevCode + "','" + s_DevLocation
                    + "', cdate('" + s_PunchTime + "'),'" + s_VerifyMode + "','Device','D'," + s_CompId + ", @punch_img,'" + s_DevDirection + "'," + intAplUserId.ToString()
                    + "," + _tranId.ToString() + "," + s_ShiftId + ", '" + s_dev_sno + "','" + s_attStatus + "','" + s_antipass + "','" + s_temperature + "')";
                cmd.ExecuteNonQuery();

                // Contact details come from the login linked to the employee through tbl_team.
                // Without a match mobile and email stay NA, so insertPunchdata sends no SMS, and
                // any e-mail attempt fails on the address.
                cmd.CommandText = "select   iif(isnull(b.user_emailid),'NA',b.user_emailid) as email,iif(isnull(b.mobile_no),'NA',b.mobile_no)as mobile_no from tbl_team a left join Login_info b on a.App_id = b.id where a.emp_id=" + s_EmployeeId.ToString() + "";
                InitializeDataAdapter(cmd, "ACCESS");
                AccessDataAdapter.Fill(dsResult, "User_Info");
                if (dsResult.Tables["User_Info"].Rows.Count > 0)
                {
                    s_Email = EscapeSqlText(dsResult.Tables["User_Info"].Rows[0]["email"].ToString());
                    s_Mobile = EscapeSqlText(dsResult.Tables["User_Info"].Rows[0]["mobile_no"].ToString());
                }

                // Joins branch, department, designation and company names for the employee; a
                // missing join gives empty text. The ordering key left-pads numeric employee codes
                // with zeros to 49 characters.
                cmd.CommandText = "select a.employee_id ,trim(a.employee_code) as [Employee Code],a.card_no as [Card No]  ,trim(trim(a.employee_fname) +' ' +trim(iif(isnull(a.employee_lname),'',a.employee_lname))) as [Employee Name],trim(iif(isnull(c.name),'',c.name))  as Department,trim(iif(isnull(f.company_nm) ,'',f.company_nm)) as [Company Name] ,trim(iif(isnull(d.name),'',d.name)) as Designation ,b.name as Branch,iif(isnumeric(trim(a.employee_code))=True, right(String(49,'0') + a.employee_code,49),trim(a.employee_code)) as row_num from (((employees  a left join branch_master b  on a.branch_id =b.id )left join emp_common_master c on (a.department_id =c.id  and c.tag_type ='DEPARTMENT')) left join emp_common_master d on( a.designation_id =d.id  and d.tag_type ='DESIGNATION')) left join company_detail  f  on a.comp_id =f.id  where(a.employee_id = " + s_EmployeeId + ") order by iif(isnumeric(trim(a.employee_code))=True, right(String(49,'0') + a.employee_code,49),trim(a.employee_code))";
                InitializeDataAdapter(cmd, "ACCESS");
                AccessDataAdapter.Fill(dsResult, "View_Employees");
                if (dsResult.Tables["View_Employees"].Rows.Count > 0)
                {
                    s_EmpCode = EscapeSqlText(dsResult.Tables["View_Employees"].Rows[0]["Employee Code"].ToString().Trim());
                    s_EmpName = EscapeSqlText(dsResult.Tables["View_Employees"].Rows[0]["Employee Name"].ToString().Trim());
                    s_Branch = EscapeSqlText(dsResult.Tables["View_Employees"].Rows[0]["Branch"].ToString().Trim());
                    s_Department = EscapeSqlText(dsResult.Tables["View_Employees"].Rows[0]["Department"].ToString().Trim());
                    s_Designation = EscapeSqlText(dsResult.Tables["View_Employees"].Rows[0]["Designation"].ToString().Trim());
                }

                // Selects literals instead of reading a table, so Result always has exactly one
                // row. Column order matters because insertPunchdata reads columns 0 to 8 by index.
                // Card_no carries a trailing space after the card number, and Access formats
                // Punch_Date as dd-mm-yyyy hh:mm.
                cmd.CommandText = "select  '" + s_EmpCode + "' as [Employee_Code],'" + cardno + " 'as Card_no,'" + s_EmpName + "' as [Employee_Name], '" + s_Branch + "' as Branch, '" + s_Department
                    + "'as Department,'" + s_Designation + "'as Designation, format(cdate('" + s_PunchTime + "'),'dd-mm-yyyy  hh:mm') as[Punch_Date],'" + s_Mobile + "' as [mobile_no],'" + s_Email
                    + "' as email,'" + s_DevCode.ToString() + "' as dev_code,'" + s_DevName + "' as dev_name,'" + s_dev_sno + "' as dev_Sno, '" + s_attStatus + "' as att_status ";
                InitializeDataAdapter(cmd, "ACCESS");
                AccessDataAdapter.Fill(dsResult, "Result");
                // Reached only when every statement above succeeded.
                trans.Commit();
            }
            return dsResult;
        }

        /* To save a punch (without temperature) into the Access database and return the punch details... */
        public DataSet sp_autodownloader(string connectionString, string cardno, DateTime att_punchRecDate, string deviceid, string dev_verify, byte[] punch_img, [Optional, DefaultParameterValue("ACCESS")] string strDbType, UInt32 _tranId, string s_dev_sno, string s_attStatus, string s_antipass)
        {
            // Same steps as the overload above, but without the temperature column in the insert.
            DataSet dsResult = null;
            dsResult = new DataSet();
            string strDateSep = GetDateSeparator();
            int intAplUserId = 0;
            cardno = EscapeSqlText(cardno);
            s_dev_sno = EscapeSqlText(s_dev_sno);
            s_attStatus = EscapeSqlText(s_attStatus);
            s_antipass = EscapeSqlText(s_antipass);
            string s_DevCode = EscapeSqlText(deviceid);
            string s_VerifyMode = EscapeSqlText(dev_verify);
            string s_EmployeeId = "0";
            string s_CompId = "0";
            string s_DevLocation = "1";
            string s_DevDirection = "NA";
            string s_DevName = "NA";
            string s_DevSno = "NA";
            string s_ShiftId = "0";
            string s_EmpCode = "NA";
            string s_EmpName = "NA";
            string s_Branch = "NA";
            string s_Department = "NA";
            string s_Designation = "NA";
            string s_Mobile = "NA";
            string s_Email = "NA";
            string s_PunchMonth = att_punchRecDate.Year.ToString() + strDateSep + att_punchRecDate.Month.ToString() + strDateSep + att_punchRecDate.Day.ToString();
            string s_PunchTime = att_punchRecDate.Year.ToString() + strDateSep + att_punchRecDate.Month.ToString() + strDateSep + att_punchRecDate.Day.ToString() + "   " + att_punchRecDate.Hour.ToString() + ":" + att_punchRecDate.Minute.ToString() + ":00";
            string s_DeviceTable = "DEVICE_INFO";
            string s_AttTable;

            using (OleDbConnection cn = new OleDbConnection(connectionString))
            {
                OleDbCommand cmd = new OleDbCommand();
                OleDbTransaction trans = null;
                cn.Open();
                trans = cn.BeginTransaction();
                cmd.Connection = cn;
                cmd.Transaction = trans;
                cmd.Parameters.Add("@punch_img", OleDbType.LongVarBinary, punch_img.Length).Value = punch_img;

                cmd.CommandText = "select iif(isnull(employee_id),0,employee_id) as employee_id,iif(isnull(comp_id),0,comp_id) as comp_id,iif(isnull(shift_id),0,shift_id) as shift_id from employees where card_no='" + cardno.ToString() + "'";
                InitializeDataAdapter(cmd, "ACCESS");
                AccessDataAdapter.Fill(dsResult, "employee");
                if (dsResult.Tables["employee"].Rows.Count > 0)
                {
                    s_EmployeeId = dsResult.Tables["employee"].Rows[0]["employee_id"].ToString();
                    s_CompId = dsResult.Tables["employee"].Rows[0]["comp_id"].ToString();
                    s_ShiftId = dsResult.Tables["employee"].Rows[0]["shift_id"].ToString();
                }

                cmd.CommandText = "select iif(isnull(Dev_Location),1,Dev_Location) as Dev_Location ,trim(iif(isnull(Dev_Direction),'NA',Dev_Direction)) as Dev_Direction ,dev_name as Dev_Name,iif(isnull(dev_sno),'NA',dev_sno) as dev_sno from " + s_DeviceTable + " where Dev_Code= '" + s_DevCode.ToString() + "'";
                InitializeDataAdapter(cmd, "ACCESS");
                AccessDataAdapter.Fill(dsResult, "Device_Info");
                if (dsResult.Tables["Device_Info"].Rows.Count > 0)
                {
                    s_DevLocation = EscapeSqlText(dsResult.Tables["Device_Info"].Rows[0]["Dev_Location"].ToString());
                    s_DevDirection = EscapeSqlText(dsResult.Tables["Device_Info"].Rows[0]["Dev_Direction"].ToString());
                    s_DevName = EscapeSqlText(dsResult.Tables["Device_Info"].Rows[0]["Dev_Name"].ToString());
                    s_DevSno = EscapeSqlText(dsResult.Tables["Device_Info"].Rows[0]["Dev_sno"].ToString());
                }

                s_AttTable = "";
                // Same accepted-or-denied rule as above: a matching or empty serial is accepted.
                if (s_dev_sno == s_DevSno || s_dev_sno == "")
                {
                    s_AttTable = "Tran_DeviceAttRec";
                }
                else
                {
                    s_AttTable = "Tran_DeviceAttRec_denied";
                }

                // Column list matches the overload above minus temperature.
                cmd.CommandText = "insert into " + s_AttTable + "(Punch_month,Emp_id,Card_Number,Att_PunchDownDate, Att_PunchRecDate,Dev_Id,Dev_Location,Punch_RawDate,Dev_Verify,Punch_Tag,Aprved_Tag,comp_id, punch_img,Dev_Direction,Apl_userid,tran_id,shift_id, dev_sno,att_status,antipass)  values( cdate('"
                    + s_PunchMonth + "')," + s_EmployeeId + ",'" + cardno.ToString() + "',cdate(now()), cdate('" + s_PunchTime + "'),'" + s_DevCode + "','" + s_DevLocation
                    + "', cdate('" + s_PunchTime + "'),'" + s_VerifyMode + "','Device','D'," + s_CompId + ", @punch_img,'" + s_DevDirection + "'," + intAplUserId.ToString()
                    + "," + _tranId.ToString() + "," + s_ShiftId + ", '" + s_dev_sno + "','" + s_attStatus + "','" + s_antipass + "')";
                cmd.ExecuteNonQuery();

                cmd.CommandText = "select   iif(isnull(b.user_emailid),'NA',b.user_emailid) as email,iif(isnull(b.mobile_no),'NA',b.mobile_no)as mobile_no from tbl_team a left join Login_info b on a.App_id = b.id where a.emp_id=" + s_EmployeeId.ToString() + "";
                InitializeDataAdapter(cmd, "ACCESS");
                AccessDataAdapter.Fill(dsResult, "User_Info");
                if (dsResult.Tables["User_Info"].Rows.Count > 0)
                {
                    s_Email = EscapeSqlText(dsResult.Tables["User_Info"].Rows[0]["email"].ToString());
                    s_Mobile = EscapeSqlText(dsResult.Tables["User_Info"].Rows[0]["mobile_no"].ToString());
                }

                cmd.CommandText = "select a.employee_id ,trim(a.employee_code) as [Employee Code],a.card_no as [Card No]  ,trim(trim(a.employee_fname) +' ' +trim(iif(isnull(a.employee_lname),'',a.employee_lname))) as [Employee Name],trim(iif(isnull(c.name),'',c.name))  as Department,trim(iif(isnull(f.company_nm) ,'',f.company_nm)) as [Company Name] ,trim(iif(isnull(d.name),'',d.name)) as Designation ,b.name as Branch,iif(isnumeric(trim(a.employee_code))=True, right(String(49,'0') + a.employee_code,49),trim(a.employee_code)) as row_num from (((employees  a left join branch_master b  on a.branch_id =b.id )left join emp_common_master c on (a.department_id =c.id  and c.tag_type ='DEPARTMENT')) left join emp_common_master d on( a.designation_id =d.id  and d.tag_type ='DESIGNATION')) left join company_detail  f  on a.comp_id =f.id  where(a.employee_id = " + s_EmployeeId + ") order by iif(isnumeric(trim(a.employee_code))=True, right(String(49,'0') + a.employee_code,49),trim(a.employee_code))";
                InitializeDataAdapter(cmd, "ACCESS");
                AccessDataAdapter.Fill(dsResult, "View_Employees");
                if (dsResult.Tables["View_Employees"].Rows.Count > 0)
                {
                    s_EmpCode = EscapeSqlText(dsResult.Tables["View_Employees"].Rows[0]["Employee Code"].ToString().Trim());
                    s_EmpName = EscapeSqlText(dsResult.Tables["View_Employees"].Rows[0]["Employee Name"].ToString().Trim());
                    s_Branch = EscapeSqlText(dsResult.Tables["View_Employees"].Rows[0]["Branch"].ToString().Trim());
                    s_Department = EscapeSqlText(dsResult.Tables["View_Employees"].Rows[0]["Department"].ToString().Trim());
                    s_Designation = EscapeSqlText(dsResult.Tables["View_Employees"].Rows[0]["Designation"].ToString().Trim());
                }

                cmd.CommandText = "select  '" + s_EmpCode + "' as [Employee_Code],'" + cardno + " 'as Card_no,'" + s_EmpName + "' as [Employee_Name], '" + s_Branch + "' as Branch, '" + s_Department
                    + "'as Department,'" + s_Designation + "'as Designation, format(cdate('" + s_PunchTime + "'),'dd-mm-yyyy  hh:mm') as[Punch_Date],'" + s_Mobile + "' as [mobile_no],'" + s_Email
                    + "' as email,'" + s_DevCode.ToString() + "' as dev_code,'" + s_DevName + "' as dev_name,'" + s_dev_sno + "' as dev_Sno, '" + s_attStatus + "' as att_status ";
                InitializeDataAdapter(cmd, "ACCESS");
                AccessDataAdapter.Fill(dsResult, "Result");
                // Commits only after the Result row was built.
                trans.Commit();
            }
            return dsResult;
        }

        /* To send the attendance e-mail from the e-mail template... */
        public void func_SendSmsAndEmail(string employee_code, string card_no, string employee_name, string branch, string department, string designation, string s_PunchDateReformat, string mobile_no, string email, string dev_code, string dev_name, string s_LateArrival, string s_Earlydeparture, string s_Absent, string s_Present)
        {
            // Fills the seven placeholders of strEmailTemplate from the arguments and mails the
            // result to email. get_sms_config must have loaded the template, otherwise
            // strEmailTemplate is null and Replace throws.
            string strTmplOutput = null;
            string strErrMsg = "";
            strTmplOutput = strEmailTemplate;
            strTmplOutput = strTmplOutput.Replace("<<Employee Name>>", employee_name.ToString()).Replace("<<Employee Code>>", employee_code.ToString()).Replace("<<Punch Time>>", s_PunchDateReformat.ToString()).Replace("<<Card No.>>", card_no.ToString()).Replace("<<Branch>>", branch.ToString()).Replace("<<Department>>", department.ToString()).Replace("<<Designation>>", designation.ToString());
            // SMTP is matched ignoring case, OUTLOOK2007 only exactly. A null strSender throws at
            // ToUpper.
            if (strSender.ToUpper() == "SMTP")
            {
                // Convert.ToInt32 needs strEmailPort to be numeric, otherwise this throws before
                // any mail is built.
                SendEmail(strEmailHost, strEmailUser, strEmailPwd, email, "", "", "DalraBex Real Time Attendance", strTmplOutput, "", ref strErrMsg, s_PunchDateReformat, Convert.ToInt32(strEmailPort), "DalraBex-No-Reply");
            }
            else if (strSender == "OUTLOOK2007")
            {
                sendEMailOutlook7(email, "DalraBex Real Time Attendance", strTmplOutput, "", ref strErrMsg, s_PunchDateReformat, "DalraBex-No-Reply");
            }
        }

        #endregion


        #region "Error Log"
        /// <summary>
        /// Function to write custom ErrorLog 
        /// </summary>
        /// <param name="sPathName">log file path</param>
        /// <param name="sErrMsg">error message</param>
        /// <returns></returns>
        public void ErrorLog(string sPathName, string sErrMsg)
        {
            String sDateTime;
            string sFilename;
            System.IO.StreamWriter srtWriter;

            // Each entry starts with the local short date, the long time and " ==> ".
            sDateTime = DateTime.Now.ToShortDateString().ToString() + " " + DateTime.Now.ToLongTimeString().ToString() + " ==> ";

            string year = DateTime.Now.Year.ToString();
            string month = DateTime.Now.Month.ToString();
            string date = DateTime.Now.Day.ToString();
            // Parts are not zero-padded, so month 3 gives "-3-" rather than "-03-"; each day gets
            // its own file.
            sFilename = year + "-" + month + "-" + date;
            // Only a path containing ErrorLog.txt gets the daily name; any other path is appended
            // to as given.
            sPathName = sPathName.Replace("ErrorLog.txt", "ErrorLog_" + sFilename + ".txt");
            // Append mode creates the file if needed, but the folder must already exist;
            // insertPunchdata creates it before calling.
            srtWriter = new System.IO.StreamWriter(sPathName, true);
            srtWriter.WriteLine(sDateTime + sErrMsg);
            srtWriter.Flush();
            srtWriter.Close();
        }
        #endregion


        #region "Email and SMS Function"
        public string WriteLog_EmailSMS_Attendance(string CardNumber, string UserName, string PunchDateTime, string p_Dev_Code, string p_Tran_id)
        {

            // Appends one XML LogInfo fragment per punch to a file named after the database under
            // LogDetails. Returns OK, or FALSE on any error.
            string writeLog = ""; string s_file = "";
            StringBuilder _Builder = new StringBuilder();
            string LogPath = G_AplPath + "\\LogDetails\\";
            string strdatabases;
            try
            {
                 if (strDbtype != "ACCESS")
                {
               
                    // Opens and closes a SQL connection only to read its database name for the log
                    // file name; Access uses a fixed name. A connection failure returns FALSE
                    // without writing.
                    IDbConnection connection1 = new SqlConnection(G_ConString);
                    connection1.Open();
                    connection1.Close();
                     strdatabases = connection1.Database;
                }
                else
                {
                    strdatabases = "Dalrabex_att";
                }
                 s_file = strdatabases;
                // The log file has no extension; its path is LogDetails\ followed by the database
                // name.
                var appLogPath = LogPath + s_file;
                using (System.IO.StringWriter strWrtr = new System.IO.StringWriter(_Builder))
                {
                    using (System.Xml.XmlTextWriter xmlWrtr = new System.Xml.XmlTextWriter(strWrtr))
                    {
                        // Each line is a fragment without an XML declaration, so the file is a
                        // sequence of LogInfo elements rather than one document.
                        xmlWrtr.WriteStartElement("LogInfo");

                        // LogDate is the day the line is written, while PunchDateTime carries the
                        // reformatted punch time.
                        xmlWrtr.WriteElementString("LogDate", DateTime.Now.Date.ToString("yyyy-MM-dd"));
                        xmlWrtr.WriteElementString("CardNumber", CardNumber);
                        xmlWrtr.WriteElementString("UserName", UserName);
                        xmlWrtr.WriteElementString("PunchDateTime", PunchDateTime);
                        xmlWrtr.WriteElementString("Device Code", p_Dev_Code);
                        xmlWrtr.WriteElementString("Tran Id", p_Tran_id);
                        xmlWrtr.WriteEndElement();

                    }
                }

                //Check whether Log Directory exists
                if (!File.Exists(appLogPath))
                {
                    // CreateDirectory does nothing when the folder already exists, so calling it
                    // whenever the file is missing is enough for the first write to succeed.
                    Directory.CreateDirectory(LogPath);
                }

                using (StreamWriter _TextWriter = new StreamWriter(appLogPath, true, System.Text.Encoding.UTF8))
                {
                    _TextWriter.WriteLine(_Builder.ToString());
                    writeLog = "OK";
                }
                // writeLog is always OK when this line is reached.
                if (writeLog.ToUpper().Trim() != "OK")
                {
                    writeLog = "FALSE";
                }
            }
            catch (Exception)
            {
                writeLog = "FALSE";
            }
            return writeLog;
        }
        public string SendMessage(string BaseUrl)
        {
            // Sends a GET request to the fully built gateway URL and returns the response body.
            // Any failure, including an HTTP error status, returns an empty string.
            string baseUrl = "";
            string Statusvalue = "";
            try
            {
                baseUrl = BaseUrl;

                System.Net.WebRequest objRequest = System.Net.HttpWebRequest.Create(baseUrl);

                System.Net.WebResponse responseObject = objRequest.GetResponse();
                System.IO.StreamReader sr = new System.IO.StreamReader(responseObject.GetResponseStream());
                // The whole response is read so that it can be returned; insertPunchdata ignores
                // it.
                Statusvalue = sr.ReadToEnd();
                sr.Close();
                responseObject.Close();
            }
            catch (Exception)
            {
            }
            return Statusvalue;
        }

        public bool SendEmail(string pSmtpEmail, string pGmailEmail, string pGmailPassword, string pTo, string pCc, string pBcc, string pSubject, string pBody, string pAttachmentPath, ref string pErrorMsg, string s_PunchDateReformat, int pServerPort = 25, string pSenderNm = "DalraBex-No-Reply")
        {
            try
            {

                // Wraps pBody in a fixed HTML table and sends it over SMTP with SSL using the
                // given account. On any failure it returns false with the exception message in
                // pErrorMsg.
                MailMessage oMessage = new MailMessage();

                String pathLogo = G_AplPath;
                // The login account is also the From address, shown with the display name
                // pSenderNm.
                oMessage.From = new MailAddress(pGmailEmail, pSenderNm);
                // pTo must be a valid address; an empty value or NA throws here and the method
                // returns false.
                oMessage.To.Add(pTo);
                oMessage.Subject = pSubject;
                oMessage.IsBodyHtml = true;
                oMessage.Priority = MailPriority.High;

                pathLogo += "\\ontimelogo.png";

                DateTime dt = System.DateTime.Now;
                // The date in the header is the send time, not the punch time.
                string CmpDate = "" + dt.ToString("dd-MM-yyyy HH:mm:ss");
                oMessage.Body = "<table align='center' style ='width: 750px;border-collapse: collapse;'><tr style='background-color: black;height:20px;' ><td style ='width:400px;border-collapse: collapse;border-top: 1px solid black;text-align: left;'><pre style='font-family:verdana;color:yellow;font-size:18px;'>DalraBex Real Time Attendance</pre></td><td style ='width: 380px;border-collapse: collapse;border-right: 1px solid black;border-top: 1px solid black;text-align: right;'><pre style='font-family:verdana;color:white;font-size:12px;'>On Date : " + CmpDate + "</pre><td></tr><tr ><td colspan='3' style ='width:800px;border:1px solid black;' valign ='top''><pre style='font-family:verdana;color:navy;font-size:12px;'><br/> Dear Sir/Madam<br/></pre> <pre style='font-family:verdana;color:navy;font-size:12px;width:780px;'> " + pBody + "<br/><br/> <br/> Thanks & Regards <br/><br/> DalraBex</pre><br/></td></tr><tr ><td style ='width:800px;height:20px;border:1px solid black;' colspan='3'><pre style='font-family:verdana;color:navy;font-size:10px;width:780px;'> Please do not reply this mail, As this mail Id is not checked and this is a system generated message</pre></td></tr></table>";
                

                // The same HTML is also attached as a text/html alternate view.
                AlternateView htmlBody = AlternateView.CreateAlternateViewFromString(oMessage.Body, null, "text/html"); //foramt in html

                oMessage.AlternateViews.Add(htmlBody);


                SmtpClient oSmtpClient = new SmtpClient();

                oSmtpClient.DeliveryMethod = SmtpDeliveryMethod.Network;

                // Sent as explicit credentials because UseDefaultCredentials is switched off
                // below.
                NetworkCredential NetworkCred = new NetworkCredential(pGmailEmail, pGmailPassword);

                //Know to which server require to do smpt authentication with account and password
                oSmtpClient.Host = pSmtpEmail;
                //Other SMTP Server Port - Default is 25, you can change this if SMTP 
                //s_Smtp_Server required non standard port
                oSmtpClient.Port = pServerPort;

                //Specify wheter your server to use default credential for authentication, or use a specific account for authentication
                oSmtpClient.UseDefaultCredentials = false;

                //Required if UseDefault Credential is false
                oSmtpClient.Credentials = NetworkCred; //set authentication account and password

                // MaxIdleTime is in milliseconds, so the pooled SMTP connection is dropped almost
                // at once after use.
                oSmtpClient.ServicePoint.MaxIdleTime = 2;
                // SSL is always on, so the server on pServerPort must accept it.
                oSmtpClient.EnableSsl = true;
                //Send mail to all To Address

                oSmtpClient.Send(oMessage);

                //Cleanup
                oMessage.Dispose();
            }
            catch (Exception ex)
            {
                pErrorMsg = ex.Message.ToString();
                return false;
            }
            return true;
        }


        public bool sendEMailOutlook7(string pTo, string pSubject, string pBody, string pAttachmentPath, ref string pErrorMsg, string s_PunchDateReformat, string pSenderNm = "DalraBex-No-Reply")
        {
            try
            {
                // Sends through Outlook started over COM interop, so Outlook must be installed
                // with a usable profile. Any failure returns false with the message in pErrorMsg.
                Microsoft.Office.Interop.Outlook.Application ol = new Microsoft.Office.Interop.Outlook.ApplicationClass();
             

                Microsoft.Office.Interop.Outlook.MailItem mailOutlook = (Microsoft.Office.Interop.Outlook.MailItem)ol.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem);
                DateTime dt = System.DateTime.Now;
                string CmpDate = "" + dt.ToString("dd-MM-yyyy HH:mm:ss");
                
                // Uses a slightly different HTML table than SendEmail. The subject set below comes
                // from pSenderNm.
                mailOutlook.HTMLBody = "<table align='center' style ='width:800px;border-collapse: collapse;'><tr style='background-color: black;height:25px;width:800px;'><td style ='border-collapse: collapse;border-top: 1px solid black;text-align:left;padding-left:5px;'><pre style='font-family:verdana;color:yellow;font-size:18px;'>DalraBex Real Time Attendance</pre></td><td style ='border-collapse: collapse;border-top: 1px solid black;text-align: right;padding-right:5px;'><pre style='font-family:verdana;color:white;font-size:12px;'>On Date : " + CmpDate + "</pre><td></tr><tr ><td colspan='2' style ='width:800px;border:1px solid black;padding-left:5px;' valign ='top''><br/><pre style='font-family:verdana;color:navy;font-size:12px;'>Dear Sir/Madam,</pre><br/><pre style='font-family:verdana;color:navy;font-size:12px;width:780px;'>" + pBody + "<br/><br/><br/>Thanks & Regards <br/><br/>DalraBex </pre><br/></td></tr><br/><tr ><td style ='width:800px;height:20px;border:1px solid black;padding-left:5px;' colspan='2'><pre style='font-family:verdana;color:navy;font-size:10px;width:780px;'>Please do not reply this mail, As this mail Id is not checked and this is a system generated message</pre></td></tr></table>";
                
                string s_body = mailOutlook.Body.Length.ToString();
                mailOutlook.Subject = pSenderNm;

                Microsoft.Office.Interop.Outlook.Recipients recp = mailOutlook.Recipients;
                Microsoft.Office.Interop.Outlook.Recipient reci = recp.Add(pTo.Trim());
                // Resolve checks the address against Outlook's address book; Send is attempted
                // whatever it returns.
                reci.Resolve();
                mailOutlook.Send();
                reci = null;
                recp = null;
                mailOutlook = null;
                ol = null;
            }
            catch (Exception ex)
            {
                pErrorMsg = ex.Message.ToString();
                return false;
            }
            return true;
        }
        #endregion
        #region "Common functions"
        public string GetDateSeparator()
        {
            // For example "/" under en-US and "." under de-DE. sp_autodownloader builds its date
            // text with it.
            return System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator;
        }
        public void InitializeDataAdapter(System.Data.OleDb.OleDbCommand cmd, string strDbtype = "ACCESS")
        {
            try
            {
                // For SQL nothing is created. For ACCESS a new adapter is stored in the shared
                // AccessDataAdapter field with cmd as its select command. Other values leave the
                // field unchanged.
                if (strDbtype.Trim().ToUpper() == "SQL")
                {
                }
                else if (strDbtype.Trim().ToUpper() == "ACCESS")
                {
                    AccessDataAdapter = new OleDbDataAdapter();
                    AccessDataAdapter.SelectCommand = cmd;
                }
            }
            catch (System.Data.SqlClient.SqlException sqle)
            {
                throw new Exception(sqle.Message, sqle.InnerException);
            }
            catch (System.Data.OleDb.OleDbException ole)
            {
                throw new Exception(ole.Message, ole.InnerException);
            }
        }
        public void get_sms_config(string strcon)
        {
            // Loads the SMS and e-mail switches, templates and gateway or SMTP settings into the
            // fields insertPunchdata reads. It must run after MyAction, because GetdataSet needs
            // strDbtype and G_ConString.
            string strTemplWhr = null;
            string strFlag = null;
            Ds_SmsOpt = new DataSet();
            switch (strDbtype.ToUpper())
            {
                case "SQL":
                case "ORACLE":
                    // SQL Server keeps the flag in column value and Access in value_data. Every
                    // row whose flag is yes names an enabled feature id.
                    Ds_SmsOpt = GetdataSet("select id  from App_Config where value = '" + "yes" + "'");
                    break;

                case "ACCESS":
                    Ds_SmsOpt = GetdataSet("select id from App_Config where value_data='" + "yes" + "'");
                    break;
                default:
                    break;

            }
            if (Ds_SmsOpt.Tables[0].Rows.Count > 0)
            {
                for (int intId_CNT = 0; intId_CNT <= Ds_SmsOpt.Tables[0].Rows.Count - 1; intId_CNT++)
                {
                    strTemplWhr = Ds_SmsOpt.Tables[0].Rows[intId_CNT]["id"].ToString();
                    // Ids 2, 15 and 16 enable the punch, late-arrival and early-departure SMS. Id
                    // 2 reads template 13; ids 15 and 16 read the SMS template with their own id.
                    if (strTemplWhr == "2" || strTemplWhr == "15" || strTemplWhr == "16")
                    {
                        if (strTemplWhr == "2")
                        {
                             DS_SMSTemplate = GetdataSet("select mailheader from tbl_TemplateConfig where id=13");
                        }
                        else
                        {
                            DS_SMSTemplate = GetdataSet("select mailheader from tbl_TemplateConfig where id='" + strTemplWhr + "' and Process_tag = 'SMS'");
                        }
                        if (DS_SMSTemplate.Tables[0].Rows.Count > 0 && strTemplWhr == "2")
                        {
                            // Templates are appended to the current field value, so calling this
                            // twice duplicates them. Id 2 is guarded by a row count, but ids 15
                            // and 16 read Rows[0] directly and throw when no template row exists.
                            strSMSTemplate = strSMSTemplate + DS_SMSTemplate.Tables[0].Rows[0][0].ToString();
                        }
                        if (strTemplWhr == "15")
                        {
                            strLateArrSMSTemplate = strLateArrSMSTemplate + DS_SMSTemplate.Tables[0].Rows[0][0].ToString();
                        }
                        if (strTemplWhr == "16")
                        {
                            strEarlyDepSMSTemplate = strEarlyDepSMSTemplate + DS_SMSTemplate.Tables[0].Rows[0][0].ToString();
                        }
                        // Any enabled SMS id turns SMS on here, even if its template text is
                        // empty.
                        blnSmsOpt = true;
                        strFlag = "YES";
                    }
                }
                if (strFlag == "YES")
                {
                    Ds_WebApi = new DataSet();
                    // Only the first gateway row's api URL is used. Ds_ApiDtl receives every row
                    // of tbl_smsapi_tran without filtering on mst_id.
                    Ds_WebApi = GetdataSet("SELECT sno, id, name, short_name, api, message, remarks FROM tbl_sms_api");
                    if (Ds_WebApi.Tables[0].Rows.Count > 0)
                    {
                        strWebApi = Ds_WebApi.Tables[0].Rows[0]["api"].ToString();
                        Ds_ApiDtl = new DataSet();
                        Ds_ApiDtl = GetdataSet("SELECT sno, mst_id, field_name, field_value, is_fixed, tag FROM tbl_smsapi_tran");
                    }
                    else
                    {
                        // Without a gateway row SMS stays off even when templates were found.
                        strWebApi = "";
                        blnSmsOpt = false;
                    }
                }
                else
                {
                    blnSmsOpt = false;
                }
            }
            else
            {
                blnSmsOpt = false;
            }

            strTemplWhr = null;

            Ds_EmailOpt = new DataSet();
            Ds_EmailOpt = new DataSet();
            switch (strDbtype.ToUpper())
            {
                case "SQL":
                case "ORACLE":
                    // App_Config id 3 is the e-mail switch. Only YES in any letter case turns
                    // e-mail on.
                    Ds_EmailOpt = GetdataSet("select value from App_Config where id=3");
                    break;
                case "ACCESS":
                    Ds_EmailOpt = GetdataSet("select value_data from App_Config where id=3");
                    break;
                default:
                    break;

            }

            if (Ds_EmailOpt.Tables[0].Rows.Count > 0)
            {
                switch (strDbtype.ToUpper())
                {
                    case "SQL":
                    case "ORACLE":
                        strTemplWhr = Ds_EmailOpt.Tables[0].Rows[0]["value"].ToString().ToUpper();
                        break;
                    case "ACCESS":
                        strTemplWhr = Ds_EmailOpt.Tables[0].Rows[0]["value_data"].ToString().ToUpper();
                        break;
                    default:
                        break;

                }


                if (strTemplWhr == "YES")
                {
                    // Template 14 must exist when e-mail is on; with no row, Rows[0] throws.
                    DS_EmailTemplate = GetdataSet("select mailheader from tbl_TemplateConfig where id=14");
                    strEmailTemplate = DS_EmailTemplate.Tables[0].Rows[0][0].ToString();
                    blnEmailOpt = true;
                    Ds_EmailConfig = new DataSet();
                    switch (strDbtype.ToUpper())
                    {
                        case "SQL":
                        case "ACCESS":
                            // SQL and Access match is_default exactly YES, while the Oracle query
                            // upper-cases the column first.
                            Ds_EmailConfig = GetdataSet("SELECT * FROM Emailsetup where is_default='" + "YES" + "'");
                            break;
                        case "ORACLE":
                            Ds_EmailConfig = GetdataSet("SELECT * FROM Emailsetup where upper(is_default)='" + "YES" + "'");
                            break;
                        default:
                            break;
                    }
                    if (Ds_EmailConfig.Tables[0].Rows.Count > 0)
                    {
                        // Only the first default row is used. Sender later chooses SMTP or
                        // OUTLOOK2007.
                        strEmailHost = Ds_EmailConfig.Tables[0].Rows[0]["smtp_server"].ToString().Trim();
                        strEmailUser = Ds_EmailConfig.Tables[0].Rows[0]["username"].ToString().Trim();
                        strEmailPwd = Ds_EmailConfig.Tables[0].Rows[0]["password"].ToString().Trim() ;
                        strEmailPort = Ds_EmailConfig.Tables[0].Rows[0]["smtp_port"].ToString().Trim();
                        strSender = Ds_EmailConfig.Tables[0].Rows[0]["Sender"].ToString().Trim();

                    }
                    else
                    {
                        // Without an Emailsetup row e-mail is switched off and the settings are
                        // set to NA.
                        blnEmailOpt = false;
                        strEmailHost = "NA";
                        strEmailUser = "NA";
                        strEmailPwd = "NA";
                        strEmailPort = "NA";
                        strSender = "";
                    }
                }
                else
                {
                    blnEmailOpt = false;
                }
            }
            else
            {
                blnEmailOpt = false;
            }
        }
        public DataSet GetdataSetLocal(string strSql, string s_Conn)
        {
            // Same as the SQL branch of GetdataSet but against the connection string passed in,
            // ignoring strDbtype and G_ConString, with a 60-second command timeout.
            DataSet SqlCusDtltbl = new DataSet();
            SqlConnection conn2 = new SqlConnection(s_Conn);
            SqlCommand cmd2 = new SqlCommand(strSql, conn2);
            cmd2.CommandTimeout = 60;
            SqlDataAdapter Adapter = new SqlDataAdapter();
            Adapter.SelectCommand = cmd2;
            if (conn2.State == ConnectionState.Closed)
                conn2.Open();
            Adapter.Fill(SqlCusDtltbl);
            conn2.Close();
            return SqlCusDtltbl;

        }
        /* To double the quotes of a text value put into an Access query... */
        private string EscapeSqlText(string strValue)
        {
            // Null stays null. Otherwise each single quote is doubled, so it's becomes it''s and
            // stays one literal inside '...' in the concatenated Access SQL.
            if (strValue == null)
                return null;
            return strValue.Replace("'", "''");
        }
        #endregion

        
    }
}
