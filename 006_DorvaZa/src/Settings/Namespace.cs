// Declares the namespace DorvaZa.Settings, which ImportFormat/DeleteResult.cs and
// ImportFormat/GetListResult.cs import; no type in it is used yet.
namespace DorvaZa.Settings
{
}
