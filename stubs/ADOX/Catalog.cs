// Stand-in for ADOX.Catalog (COM, Microsoft ADO Ext. for DDL and Security), which needs Windows and the
// Access database engine (ACE/Jet OLE DB provider). Neither exists here, so Create fails the way it does on a
// machine without the provider registered: with a COMException (REGDB_E_CLASSNOTREG), which the caller reports.
using System.Runtime.InteropServices;

namespace ADOX
{
    public class Catalog
    {
        public object Create(string ConnectString)
        {
            throw new COMException("The Access database engine (OLE DB provider for .accdb files) is not available on this platform.", unchecked((int)0x80040154));
        }
    }
}
