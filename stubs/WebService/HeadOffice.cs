// Stand-in for the head-office web service's web methods: the calls the program makes, done on the head-office SQL Server database.
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Text;

namespace WebService
{
    public class HeadOffice
    {
        /// <summary>HQUpload operation: the head-office table it writes and that table's key column.</summary>
        static readonly Dictionary<string, string[]> Uploads = new Dictionary<string, string[]>
        {
            { "HQUploadUser", new[] { "xUsers", "UserID" } },
            { "HQUploadDepartment", new[] { "xDepartment", "DepartmentID" } },
            { "HQUploadSalutation", new[] { "xSalutation", "SalutationID" } },
            { "HQUploadContact", new[] { "xContacts", "ContactID" } },
            { "HQUploadRegion", new[] { "eaRegion", "RegionID" } },
            { "HQUploadZone", new[] { "eaZone", "ZoneID" } },
            { "HQUploadSite", new[] { "eaSite", "SiteID" } },
            { "HQUploadLocation", new[] { "eaLocation", "LocationID" } },
            { "HQUploadCategory", new[] { "eaAssetCategory", "AssetCategoryID" } },
            { "HQUploadCompanyType", new[] { "xCompanyTypes", "CompanyTypeID" } },
            { "HQUploadCompany", new[] { "xCompanies", "CompanyID" } },
            { "HQUploadCondition", new[] { "eaCondition", "ConditionID" } },
            { "HQUploadMaintenanceOccurs", new[] { "eaMaintenanceOccurs", "MaintenanceOccursID" } },
            { "HQUploadMaintenance", new[] { "eaMaintenance", "MaintenanceID" } },
            { "HQUploadAssetType", new[] { "eaAssetType", "AssetTypeID" } },
            { "HQUploadAsset", new[] { "eaAsset", "AssetID" } },
            { "HQUploadInventory", new[] { "iInventory", "InventoryID" } },
        };

        public static readonly string[] Operations =
            new[] { "GetDateForDevice", "GetDataSet", "ExecuteScalar", "ExecuteNonquery", "TransactionsTransfer" }
            .Concat(Uploads.Keys).ToArray();

        // The program's mdlEncryption DES key and IV: the password is DESEncryptString(key & GetDateForDevice()).
        static readonly byte[] DesKey = Encoding.ASCII.GetBytes("B0f3c7N9");
        static readonly byte[] DesIV = Encoding.ASCII.GetBytes("vp1WQb5x");

        readonly string connectionString;

        public HeadOffice(string connectionString)
        {
            this.connectionString = connectionString;
        }

        public string GetDateForDevice()
        {
            return DateTime.Now.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture);
        }

        /// <summary>The caller's password must decrypt to its key followed by today's GetDateForDevice.</summary>
        void CheckPassword(string strPassword)
        {
            string plain = null;
            if (!string.IsNullOrEmpty(strPassword))
            {
                try
                {
                    using (var des = new DESCryptoServiceProvider())
                    using (var ms = new MemoryStream())
                    {
                        using (var cs = new CryptoStream(ms, des.CreateDecryptor(DesKey, DesIV), CryptoStreamMode.Write))
                        {
                            byte[] data = Convert.FromBase64String(strPassword);
                            cs.Write(data, 0, data.Length);
                        }
                        plain = Encoding.UTF8.GetString(ms.ToArray());
                    }
                }
                catch (FormatException) { }
                catch (CryptographicException) { }
            }
            if (plain == null || !plain.EndsWith(GetDateForDevice(), StringComparison.Ordinal))
                throw new SoapFaultException("Invalid password.");
        }

        SqlConnection Open()
        {
            var connection = new SqlConnection(connectionString);
            connection.Open();
            return connection;
        }

        public DataSet GetDataSet(string strQry, string strPassword)
        {
            CheckPassword(strPassword);
            var ds = new DataSet();
            using (var connection = Open())
            using (var da = new SqlDataAdapter(new SqlCommand(strQry, connection)))
                da.Fill(ds);
            return ds;
        }

        public string ExecuteScalar(string strQry, string strPassword)
        {
            CheckPassword(strPassword);
            using (var connection = Open())
            using (var command = new SqlCommand(strQry, connection))
            {
                object value = command.ExecuteScalar();
                if (value == null || value is DBNull) return null;
                // a date goes back in the one form every culture's CDate reads (frmSync_Mon: SELECT GETDATE())
                if (value is DateTime) return ((DateTime)value).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture);
                return Convert.ToString(value, CultureInfo.InvariantCulture);
            }
        }

        /// <summary>True when the statement ran; a statement the database refuses gives False.</summary>
        public bool ExecuteNonquery(string strQry, string strPassword)
        {
            CheckPassword(strPassword);
            try
            {
                using (var connection = Open())
                using (var command = new SqlCommand(strQry, connection))
                    command.ExecuteNonQuery();
                return true;
            }
            catch (SqlException ex)
            {
                Console.Error.WriteLine("ExecuteNonquery: " + ex.Message);
                return false;
            }
        }

        /// <summary>Adds a site's transactions (table 0) to the head office's eaTransaction under new IDs; returns how many were added.</summary>
        public long TransactionsTransfer(DataSet ds, string strPassword)
        {
            CheckPassword(strPassword);
            if (ds == null || ds.Tables.Count == 0) return 0;
            DataTable table = ds.Tables[0];
            var columns = table.Columns.Cast<DataColumn>().Where(c => !string.Equals(c.ColumnName, "TransactionID", StringComparison.OrdinalIgnoreCase)).ToList();
            string sql = "INSERT INTO eaTransaction (" + string.Join(", ", columns.Select(c => Name(c.ColumnName))) + ") VALUES (" +
                string.Join(", ", columns.Select((c, i) => "@p" + i)) + ")";
            long count = 0;
            using (var connection = Open())
            using (var transaction = connection.BeginTransaction())
            {
                foreach (DataRow row in table.Rows)
                {
                    using (var command = new SqlCommand(sql, connection, transaction))
                    {
                        for (int i = 0; i < columns.Count; i++) command.Parameters.AddWithValue("@p" + i, row[columns[i]]);
                        command.ExecuteNonQuery();
                    }
                    count++;
                }
                transaction.Commit();
            }
            return count;
        }

        /// <summary>
        /// Writes a site's rows (table 0) into the head-office table of the operation: a row whose key the head office
        /// holds is updated, any other is inserted under its own key. Uploaded stock quantities add to the head office's.
        /// </summary>
        public bool HQUpload(string operation, string strPassword, DataSet ds, ref string err)
        {
            CheckPassword(strPassword);
            string tableName = Uploads[operation][0];
            string key = Uploads[operation][1];
            if (ds == null || ds.Tables.Count == 0)
            {
                err = "No data.";
                return false;
            }
            DataTable table = ds.Tables[0];
            if (!table.Columns.Contains(key))
            {
                err = tableName + ": column " + key + " missing.";
                return false;
            }
            var columns = table.Columns.Cast<DataColumn>().Where(c => c.ColumnName != key).ToList();
            string update = "UPDATE " + Name(tableName) + " SET " +
                string.Join(", ", columns.Select((c, i) => Name(c.ColumnName) + " = " +
                    (tableName == "iInventory" && c.ColumnName == "InventoryInStockQty" ? Name(c.ColumnName) + " + " : "") + "@p" + i)) +
                " WHERE " + Name(key) + " = @key";
            string insert = "SET IDENTITY_INSERT " + Name(tableName) + " ON; INSERT INTO " + Name(tableName) + " (" + Name(key) +
                string.Concat(columns.Select(c => ", " + Name(c.ColumnName))) + ") VALUES (@key" +
                string.Concat(columns.Select((c, i) => ", @p" + i)) + "); SET IDENTITY_INSERT " + Name(tableName) + " OFF;";
            try
            {
                using (var connection = Open())
                using (var transaction = connection.BeginTransaction())
                {
                    foreach (DataRow row in table.Rows)
                    {
                        bool exists;
                        using (var command = new SqlCommand("SELECT COUNT(*) FROM " + Name(tableName) + " WHERE " + Name(key) + " = @key", connection, transaction))
                        {
                            command.Parameters.AddWithValue("@key", row[key]);
                            exists = Convert.ToInt32(command.ExecuteScalar()) > 0;
                        }
                        using (var command = new SqlCommand(exists ? update : insert, connection, transaction))
                        {
                            command.Parameters.AddWithValue("@key", row[key]);
                            for (int i = 0; i < columns.Count; i++) command.Parameters.AddWithValue("@p" + i, row[columns[i]]);
                            command.ExecuteNonQuery();
                        }
                    }
                    transaction.Commit();
                }
                err = "";
                return true;
            }
            catch (SqlException ex)
            {
                err = tableName + ": " + ex.Message;
                return false;
            }
        }

        /// <summary>A column or table name of the caller's DataSet, bracketed for SQL.</summary>
        static string Name(string name)
        {
            return "[" + name.Replace("]", "]]") + "]";
        }
    }
}
