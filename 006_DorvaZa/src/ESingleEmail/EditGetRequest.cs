/*
 * Adds no fields to ApiRequest, so this get call sends only the base request data.
 */
namespace DorvaZa.ESingleEmail
{
    public class EditGetRequest : ApiRequest
    {
    }
}
