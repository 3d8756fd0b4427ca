using System;
using System.Collections.ObjectModel;

namespace briraren
{
    /// <summary>
    /// The tables of a project, in the order they were added.
    /// </summary>
    [Serializable()]
    public class tablaCollection : Collection<tabla>
    {
    }
}
