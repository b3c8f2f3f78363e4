/*
 * Sends the first argument to the validate, database or print commands and returns their exit
 * code, turning usage mistakes and the listed error types into code 2 with a message.
 */
namespace FormHost
{
    public static class Program
    {
        const string Usage = "usage: FormHost validate|createdb|insert|select|update|delete|pdf|print <arguments>";

        public static int Main(string[] args)
        {
            // An empty command line stops here, so every command can read args[0].
            if (args.Length == 0)
            {
                Console.Error.WriteLine(Usage);
                return 2;
            }
            try
            {
                switch (args[0])
                {
                    case "validate":
                        return Host.Validate(args, Console.Out);
                    case "createdb":
                    case "insert":
                    case "select":
                    case "update":
                    case "delete":
                        return DatabaseCommands.Run(args);
                    case "pdf":
                    case "print":
                        return PrintCommands.Run(args);
                    default:
                        Console.Error.WriteLine(Usage);
                        return 2;
                }
            }
            catch (Exception ex) when (ex is ArgumentException or InvalidOperationException or IOException or FormatException or Newtonsoft.Json.JsonException)
            {
                // Only the listed exception types become code 2 with just their message; any other
                // exception leaves Main.
                Console.Error.WriteLine(ex.Message);
                return 2;
            }
        }
    }
}
