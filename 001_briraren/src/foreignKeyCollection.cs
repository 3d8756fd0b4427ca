using System;
using System.Collections.ObjectModel;

namespace briraren
{
    /// <summary>
    /// The foreign keys of a project or a table, in the order they were added.
    /// </summary>
    [Serializable()]
    public class foreignKeyCollection : Collection<foreignKey>
    {
    }
}
