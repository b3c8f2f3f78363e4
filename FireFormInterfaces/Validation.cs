namespace FireFormInterfaces
{
    public interface IId
    {
        long Id { get; set; }
    }

    public interface IFormValidation
    {
        ValidationResult Validate();
    }

    /// <summary>
    /// Result of validating one form: its Id, whether it is valid, and the failing fields with their
    /// messages as JSON text.
    /// </summary>
    public class ValidationResult
    {
        public ValidationResult(long id, bool isValid, string message)
        {
            Id = id;
            IsValid = isValid;
            Message = message;
        }

        public long Id { get; }

        public bool IsValid { get; }

        public string Message { get; }
    }

    /// <summary>Result of one rule on one field. Two results are equal when all their values are equal.</summary>
    public class ValidatorResult : IEquatable<ValidatorResult>
    {
        public ValidatorResult(bool isValid, string message, string field)
        {
            IsValid = isValid;
            Message = message;
            Field = field;
        }

        public bool IsValid { get; }

        public bool Failed => !IsValid;

        public string Message { get; }

        public string Field { get; }

        public bool Equals(ValidatorResult other)
        {
            return other is not null && IsValid == other.IsValid && Message == other.Message && Field == other.Field;
        }

        public override bool Equals(object obj)
        {
            return Equals(obj as ValidatorResult);
        }

        public override int GetHashCode()
        {
            return HashCode.Combine(IsValid, Message, Field);
        }
    }

    public static class Validators
    {
        private const string UsStates = "^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$";

        /// <summary>Fails with "This field is required." when the value is empty or only white space.</summary>
        public static ValidatorResult IsRequired(this string value, string field)
        {
            if (string.IsNullOrWhiteSpace(value))
            {
                return new ValidatorResult(false, "This field is required.", field);
            }
            return new ValidatorResult(true, "", field);
        }

        /// <summary>
        /// A state is checked against the US state codes only when the country is US; for any other
        /// country every state is accepted.
        /// </summary>
        public static bool ValidRecipientState(string country, string state)
        {
            if (country != "US")
            {
                return true;
            }
            return state != null && System.Text.RegularExpressions.Regex.IsMatch(state, UsStates);
        }
    }
}
