/*
 * Bit flags for table creation options; AllImplicit equals ImplicitPK | ImplicitIndex.
 */
using System;
using System.Linq.Expressions;

namespace SQLite
{
    [Flags]
    public enum CreateFlags
    {
        None = 0,
        ImplicitPK = 1,
        ImplicitIndex = 2,
        AllImplicit = 3, // do both above

        AutoIncPK = 4
    }
}
