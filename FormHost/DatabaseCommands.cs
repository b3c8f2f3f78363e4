using System.Data.SqlClient;
using System.Globalization;
using System.Reflection;
using System.Security.Cryptography;
using System.Text;
using System.Text.RegularExpressions;
using FireFormInterfaces;
using Newtonsoft.Json;

namespace FormHost
{
    /// <summary>
    /// The database commands: create the database from the T-SQL schema, and insert, select, update or delete the
    /// form records of a JSON file through the form's DatabaseOperations class, lending it a connection with a
    /// transaction (committed when the operation succeeds) and the encryption delegates.
    /// </summary>
    public static class DatabaseCommands
    {
        public const string Usage =
            "usage: createdb [--db <file>]\n" +
            "       insert|select|update|delete <formType> <year> <file.json> [--db <file>]\n" +
            "The database file is --db, else the setting " + DatabaseSetting + ", else " + DefaultDatabase + ".";

        /// <summary>Setting (environment variable) naming the database file.</summary>
        public const string DatabaseSetting = "FORMHOST_DATABASE";
        public const string DefaultDatabase = "forms.db";

        /// <summary>Setting (environment variable) holding the passphrase the encryption key is made from.</summary>
        public const string EncryptionKeySetting = "FORMHOST_ENCRYPTION_KEY";
        public const string DefaultEncryptionKey = "FormHost default passphrase";

        /// <summary>Setting (environment variable) naming the folder of the schema scripts (*.sql).</summary>
        public const string SchemaFolderSetting = "FORMHOST_SCHEMA";
        public const string SchemaFolderName = "Database";

        /// <summary>The connection and transaction lent to a DatabaseOperations class.</summary>
        public class DatabaseConnection : IDatabaseConnection
        {
            public DatabaseConnection(SqlConnection connection, SqlTransaction transaction)
            {
                Connection = connection;
                Transaction = transaction;
            }

            public SqlConnection Connection { get; }

            public SqlTransaction Transaction { get; }
        }

        /// <summary>createdb | insert | select | update | delete, as in Usage. Returns 0 on success, else 1.</summary>
        public static int Run(string[] args)
        {
            var arguments = args.ToList();
            var databaseFile = Setting(DatabaseSetting, DefaultDatabase);
            var databaseOptionIndex = arguments.IndexOf("--db");
            if (databaseOptionIndex > 0)
            {
                if (databaseOptionIndex + 1 >= arguments.Count)
                {
                    throw new ArgumentException(Usage);
                }
                databaseFile = arguments[databaseOptionIndex + 1];
                arguments.RemoveRange(databaseOptionIndex, 2);
            }

            if (arguments[0] == "createdb")
            {
                if (arguments.Count != 1)
                {
                    throw new ArgumentException(Usage);
                }
                CreateDatabase(databaseFile, SchemaFolder());
                Console.WriteLine($"Created {databaseFile}");
                return 0;
            }

            if (arguments.Count != 4)
            {
                throw new ArgumentException(Usage);
            }
            var dataClass = Host.FindClass(Host.LoadPlugins(), arguments[1], short.Parse(arguments[2], CultureInfo.InvariantCulture), typeof(DataObjectAttribute));
            var records = Host.ReadRecords(dataClass, arguments[3]);
            var result = Execute(arguments[0], dataClass, records, databaseFile);

            Console.WriteLine($"{arguments[0]} {arguments[1]} {arguments[2]}: {records.Count} record(s), {(result.Success ? "succeeded" : "failed")}");
            if (!result.Success)
            {
                Console.WriteLine(result.Exception?.Message);
                Console.WriteLine(result.Message);
                return 1;
            }
            if (arguments[0] == "select")
            {
                Console.WriteLine(JsonConvert.SerializeObject(records, Formatting.Indented));
            }
            return 0;
        }

        /// <summary>
        /// Runs one operation (insert, select, update or delete) of the data class's DatabaseOperations class on the
        /// records, in a transaction that is committed when the operation succeeds and rolled back otherwise.
        /// Select writes the stored values into the records.
        /// </summary>
        public static DatabaseOperationResult Execute(string operation, Type dataClass, List<object> records, string databaseFile)
        {
            var operationsClass = dataClass.GetCustomAttribute<DataOperationClassAttribute>()?.OperationsClass
                ?? throw new InvalidOperationException($"{dataClass.Name} names no [DataOperationClass].");
            var operations = (IDatabaseOperations)Activator.CreateInstance(operationsClass);

            using var connection = Open(databaseFile);
            using var transaction = connection.BeginTransaction();
            operations.SetConnection(new DatabaseConnection(connection, transaction));
            operations.SetEncryptionMethods(Encrypt, Decrypt);
            var result = operation switch
            {
                "insert" => operations.Insert(records),
                "select" => operations.Select(records),
                "update" => operations.Update(records),
                "delete" => operations.Delete(records),
                _ => throw new ArgumentException(Usage),
            };
            if (result.Success)
            {
                transaction.Commit();
            }
            else
            {
                transaction.Rollback();
            }
            return result;
        }

        /// <summary>Opens the database file, which must exist (createdb makes it).</summary>
        public static SqlConnection Open(string databaseFile)
        {
            if (!File.Exists(databaseFile))
            {
                throw new IOException($"No database {databaseFile}: run createdb first.");
            }
            var connection = new SqlConnection(ConnectionString(databaseFile));
            connection.Open();
            return connection;
        }

        /// <summary>Creates the database file and runs each schema script of the folder, batch by batch (GO).</summary>
        public static void CreateDatabase(string databaseFile, string schemaFolder)
        {
            if (File.Exists(databaseFile))
            {
                throw new IOException($"{databaseFile} exists already.");
            }
            var scripts = Directory.GetFiles(schemaFolder, "*.sql").OrderBy(x => x, StringComparer.Ordinal).ToList();
            if (scripts.Count == 0)
            {
                throw new IOException($"No schema scripts (*.sql) in {schemaFolder}.");
            }
            using var connection = new SqlConnection(ConnectionString(databaseFile));
            connection.Open();
            foreach (var script in scripts)
            {
                foreach (var batch in Regex.Split(File.ReadAllText(script), @"^\s*GO\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
                {
                    if (batch.Trim().Length > 0)
                    {
                        using var command = new SqlCommand(batch, connection);
                        command.ExecuteNonQuery();
                    }
                }
            }
        }

        /// <summary>
        /// The schema scripts: the setting, else the Database folder of the current directory or of a folder above
        /// the program.
        /// </summary>
        public static string SchemaFolder()
        {
            var configured = Environment.GetEnvironmentVariable(SchemaFolderSetting);
            if (!string.IsNullOrEmpty(configured))
            {
                return configured;
            }
            if (Directory.Exists(SchemaFolderName))
            {
                return SchemaFolderName;
            }
            for (var folder = new DirectoryInfo(AppContext.BaseDirectory); folder != null; folder = folder.Parent)
            {
                var candidate = Path.Combine(folder.FullName, SchemaFolderName);
                if (Directory.Exists(candidate))
                {
                    return candidate;
                }
            }
            throw new IOException($"No {SchemaFolderName} folder found; set {SchemaFolderSetting}.");
        }

        /// <summary>AES encryption of a value with the key from the settings: a random IV, then the cipher text, in Base64.</summary>
        public static string Encrypt(string value)
        {
            if (value == null)
            {
                return null;
            }
            using var aes = Aes.Create();
            aes.Key = Key();
            var cipher = aes.EncryptCbc(Encoding.UTF8.GetBytes(value), aes.IV);
            return Convert.ToBase64String(aes.IV.Concat(cipher).ToArray());
        }

        /// <summary>Reverses Encrypt. An empty value, as stored when nothing was encrypted, stays as it is.</summary>
        public static string Decrypt(string value)
        {
            if (string.IsNullOrEmpty(value))
            {
                return value;
            }
            var bytes = Convert.FromBase64String(value);
            using var aes = Aes.Create();
            aes.Key = Key();
            var blockSize = aes.BlockSize / 8;
            return Encoding.UTF8.GetString(aes.DecryptCbc(bytes.AsSpan(blockSize), bytes.AsSpan(0, blockSize)));
        }

        static byte[] Key()
        {
            return SHA256.HashData(Encoding.UTF8.GetBytes(Setting(EncryptionKeySetting, DefaultEncryptionKey)));
        }

        static string ConnectionString(string databaseFile)
        {
            return "Data Source=" + Path.GetFullPath(databaseFile);
        }

        static string Setting(string name, string defaultValue)
        {
            var value = Environment.GetEnvironmentVariable(name);
            return string.IsNullOrEmpty(value) ? defaultValue : value;
        }
    }
}
