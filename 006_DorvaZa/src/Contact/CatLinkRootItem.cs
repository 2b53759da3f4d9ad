/*
 * Groups one root CatLinkItem with a list of sub items; the list is null until assigned.
 */
using System.Collections.Generic;

namespace DorvaZa.Contact
{
    public class CatLinkRootItem
    {
        public CatLinkItem RootItem { get; set; }
        public List<CatLinkItem> SubItems { get; set; }
    }
}
