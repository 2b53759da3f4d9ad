// Declares the namespace DorvaZa.ListTypes, which Lists/DeletedItem.cs imports; no type in it is
// used yet.
namespace DorvaZa.ListTypes
{
}
