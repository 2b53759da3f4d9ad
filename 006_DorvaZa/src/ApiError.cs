/*
 * Holds an error message and its details, stamped with the UTC time when the object is built. The
 * parameterless constructor sets both strings to empty instead of leaving them null.
 */
using System;

namespace DorvaZa
{
    public class ApiError
    {
        public ApiError()
        {
            UtcDate = DateTime.UtcNow;
            Message = "";
            Details = "";
        }

        public ApiError(string message, string details)
        {
            UtcDate = DateTime.UtcNow;
            Message = message;
            Details = details;
        }

        public DateTime UtcDate { get; set; }
        public string Message { get; set; }
        public string Details { get; set; }
    }
}
