// Stand-in for Microsoft Jet and Replication Objects (JRO, msjro.dll). The Jet engine is not
// available here, so CompactDatabase copies the Access database file named by the source
// connection string's Data Source to the destination's Data Source, unchanged.
using System;
using System.Data.Common;
using System.IO;

namespace JRO
{
    public interface JetEngine
    {
        void CompactDatabase(string SourceConnection, string Destconnection);
    }

    public class JetEngineClass : JetEngine
    {
        public void CompactDatabase(string SourceConnection, string Destconnection)
        {
            string source = DataSource(SourceConnection), destination = DataSource(Destconnection);
            if (File.Exists(destination)) throw new IOException("Database already exists: " + destination);
            File.Copy(source, destination);
        }

        static string DataSource(string connection)
        {
            var builder = new DbConnectionStringBuilder { ConnectionString = connection };
            if (!builder.TryGetValue("Data Source", out object path) || string.IsNullOrWhiteSpace(Convert.ToString(path)))
                throw new ArgumentException("The connection string names no Data Source.", nameof(connection));
            return Convert.ToString(path);
        }
    }
}
