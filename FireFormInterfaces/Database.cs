using System.Data.SqlClient;

namespace FireFormInterfaces
{
    /// <summary>The connection, and the transaction if any, that the host lends to the data operations.</summary>
    public interface IDatabaseConnection
    {
        SqlConnection Connection { get; }

        SqlTransaction Transaction { get; }
    }

    /// <summary>Select, insert, update and delete of the forms of one type and year.</summary>
    public interface IDatabaseOperations
    {
        void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt);

        void SetConnection(IDatabaseConnection connection);

        DatabaseOperationResult Select(List<object> dataItems);

        DatabaseOperationResult Insert(List<object> dataItems);

        DatabaseOperationResult Update(List<object> dataItems);

        DatabaseOperationResult Delete(List<object> dataItems);

        List<object> ExtractOperableItems(List<object> objects);

        List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName);
    }

    /// <summary>Outcome of a database operation: on failure the exception and the SQL that failed.</summary>
    public class DatabaseOperationResult
    {
        public DatabaseOperationResult(bool success, Exception exception, string message)
        {
            Success = success;
            Exception = exception;
            Message = message;
        }

        public bool Success { get; }

        public Exception Exception { get; }

        public string Message { get; }
    }
}
