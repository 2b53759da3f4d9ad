/*
 * ApiRequest payload pairing an Int32 ParseOption with a ParseText string.
 */
using System;

namespace DorvaZa.Contact
{
    public class ParseContactRequest : ApiRequest
    {
        public Int32 ParseOption { get; set; }
        public string ParseText { get; set; }
    }
}
