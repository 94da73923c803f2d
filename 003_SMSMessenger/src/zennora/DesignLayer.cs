/*
 * Declares DesignLayer, a public class that has no members at all.
 */
using System.Windows.Forms;
using System.Data.Odbc;

namespace zennora
{
    public class DesignLayer
    {
    }
}
