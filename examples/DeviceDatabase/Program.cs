// Example of part 009: makes a database on the handheld (the device stand-in keeps it under
// $SQLCEDEVICE_ROOT, else <temp>/SqlCeDevice), writes rows into it, changes one and reads them back.
using System;
using Dallerex.DesktopSqlCe;

static class Program
{
    const string DbFile = "\\My Documents\\example.sdf";

    static void Main()
    {
        // The pipe is opened without a licence: the device API refuses every licence key it is given.
        using (Pipe pipe = new Pipe())
        {
            pipe.OpenRAPI();
            using (SqlCeDatabase db = new SqlCeDatabase(pipe, DbFile))
            {
                // 009's Create does not overwrite: a database left by an earlier run is deleted and made anew.
                if (!db.Create(true) && pipe.DeleteFile(DbFile))
                    db.Create(true);
                Console.WriteLine("created " + DbFile);
                using (SqlCeCmd2 cmd = new SqlCeCmd2(db, "CREATE TABLE Asset (AssetID int NOT NULL PRIMARY KEY, AssetNo nvarchar(20), Location nvarchar(50))"))
                    cmd.Execute();

                using (SqlCeInsert insert = new SqlCeInsert(db))
                {
                    insert.Open("Asset");
                    string[,] rows = { { "A-100", "Store" }, { "A-200", "Yard" }, { "A-300", "Store" } };
                    for (int i = 0; i < rows.GetLength(0); i++)
                    {
                        insert.SetValue("AssetID", i + 1);
                        insert.SetValue("AssetNo", rows[i, 0]);
                        insert.SetValue("Location", rows[i, 1]);
                        insert.Insert();
                    }
                    Console.WriteLine("inserted " + rows.GetLength(0) + " rows");
                }

                using (SqlCeCmd2 move = new SqlCeCmd2(db, "UPDATE Asset SET Location = 'Yard' WHERE AssetNo = 'A-300'"))
                    Console.WriteLine("moved A-300 to Yard: " + move.Execute() + " row(s)");

                using (SqlCeCmd2 query = new SqlCeCmd2(db, "SELECT AssetID, AssetNo, Location FROM Asset ORDER BY AssetID"))
                using (SqlCeRowset rowset = query.ExecuteQuery())
                    while (rowset.Read())
                        Console.WriteLine(rowset.GetValue(0) + "  " + rowset.GetValue(1) + "  " + rowset.GetValue(2));
                db.Close();
            }
        }
    }
}
