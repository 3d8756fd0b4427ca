using System;
using System.Collections.ObjectModel;

namespace briraren
{
    /// <summary>
    /// The fields of a table, in the order they were added.
    /// </summary>
    [Serializable()]
    public class campoCollection : Collection<campo>
    {
    }
}
