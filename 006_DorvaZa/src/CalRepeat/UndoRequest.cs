/*
 * Request naming the repeat series to undo by its RepeatID.
 */
namespace DorvaZa.CalRepeat
{
    public class UndoRequest : ApiRequest
    {
        public string RepeatID { get; set; }
    }
}
