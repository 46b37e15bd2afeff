using System;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Windows.Forms;
using BCLWeldaRo;
using Xunit;

namespace Autodown.Tests
{
    /// <summary>
    /// A new database on the SQL Server stand-in (SQL_STANDIN_SERVER, SQL_STANDIN_USER,
    /// SQL_STANDIN_PASSWORD), made the way the product makes one (BCLCreateDatabase, which lays the
    /// schema), with two branches, three devices (1 and 3 'Face With Temperature') and three
    /// employees on cards 101-103 (103 has left); the user "manager" has employee 1 in his team.
    /// </summary>
    public class Database
    {
        public readonly string Name = "Autodown_Tests_" + DateTime.Now.ToString("yyyyMMddHHmmssfff");
        public readonly string Server = Environment.GetEnvironmentVariable("SQL_STANDIN_SERVER") ?? "127.0.0.1,14330";
        public readonly string User = Environment.GetEnvironmentVariable("SQL_STANDIN_USER") ?? "sa";
        public readonly string Password = Environment.GetEnvironmentVariable("SQL_STANDIN_PASSWORD") ?? "DalraBex#2024";

        public Database()
        {
            using (var db = new BCLCreateDatabase(ConString("master"), "SQL"))
                db.ExecuteQry("create database [" + Name + "]", "SQL");
            Execute(@"insert into branch_master (id, name) values (1, 'Head Office'), (2, 'Works');
                insert into emp_common_master (id, name, tag_type) values (10, 'Accounts', 'DEPARTMENT'), (20, 'Clerk', 'DESIGNATION');
                insert into shift_master (id, name, shift_start, shift_end) values (1, 'General', '1900-01-01 09:00', '1900-01-01 18:00');
                insert into employees (employee_id, employee_code, employee_fname, employee_lname, gender, comp_id, branch_id, department_id, designation_id, card_no, shift_id, left_date)
                values (1, 'E001', 'Asha', 'Rao', 'Female', 1, 1, 10, 20, '101', 1, '1900-01-01'),
                       (2, 'E002', 'Ravi', 'Kumar', 'Male', 1, 2, 10, 20, '102', 1, '1900-01-01'),
                       (3, 'E003', 'Old', 'Hand', 'Male', 1, 1, 10, 20, '103', 1, '2020-05-31');
                insert into Device_info (Dev_Id, Dev_Code, Dev_Name, Dev_SortName, Dev_Location, Dev_Direction, Dev_ConType, Dev_Type, Dev_Ip, Dev_PortNum, Product, UniqueId, dev_sno)
                values (1, '1', 'Main Gate', 'MG', 1, 'IN', 'TCP/IP', 'Face With Temperature', '127.0.0.1', 5005, 'FACE', 'U1', 'SN1'),
                       (2, '2', 'Back Door', 'BD', 2, 'OUT', 'TCP/IP', 'Finger Print', '127.0.0.1', 5006, 'FINGER', 'U2', 'SN2'),
                       (3, '3', 'Canteen', 'CT', 1, 'IN', 'TCP/IP', 'Face With Temperature', '127.0.0.1', 5007, 'FACE', 'U3', 'SN3');
                insert into tbl_fkdevice_status (device_id, device_name, connected, last_update_time, last_update_fk_time, dev_sno)
                values ('1', 'Main Gate', 0, '1900-01-01', '1900-01-01', 'SN1'), ('2', 'Back Door', 0, '1900-01-01', '1900-01-01', 'SN2'),
                       ('3', 'Canteen', 0, '1900-01-01', '1900-01-01', '');
                delete from login_info;
                insert into login_info (id, login_name, user_password, mobile_no, user_emailid) values (1, 'manager', 'x', '9876543210', 'manager@localhost');
                insert into tbl_team (App_id, emp_id) values (1, 1);");
        }

        public string ConString(string database = null)
        {
            return "Data Source=" + Server + ";Initial Catalog=" + (database ?? Name) + ";User ID=" + User + ";Password=" + Password;
        }

        public void Execute(string sql)
        {
            using (var cn = new SqlConnection(ConString()))
            using (var cmd = new SqlCommand(sql, cn))
            {
                cn.Open();
                cmd.ExecuteNonQuery();
            }
        }

        public DataTable Query(string sql)
        {
            var dt = new DataTable();
            using (var da = new SqlDataAdapter(sql, ConString()))
                da.Fill(dt);
            return dt;
        }

        /// <summary>A program object connected to this database as MyAction connects it.</summary>
        public mVariable Connected(string aplPath = null)
        {
            var v = new mVariable { strDbtype = "SQL", G_strDbServer = "SQL", G_strAuthMode = "SQL SERVER", G_strInstanceNm = "NO",
                G_strServerNm = Server, G_strDbUserNm = User, G_strDbPassword = Password, G_strDBNm = Name, G_AplPath = aplPath };
            Assert.True(v.CheckSqlDatabaseConnection());
            return v;
        }

        /// <summary>start_up.ini beside the running program, SQL Server layout, pointing at this database.</summary>
        public static string StartupIni => Application.StartupPath + "/start_up.ini";

        public void WriteStartupIni()
        {
            new mVariable().SaveEncriptFile(StartupIni, "SQL^SQL SERVER^NO^" + Server + "^" + User + "^" + Password + "^Server^" + Name);
        }
    }
}
