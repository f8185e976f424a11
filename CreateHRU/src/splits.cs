using System.Collections.Generic;

namespace CreateHRU
{
    /// <summary>
    /// The splits of a landuse: each sub-landuse with its percent.
    /// </summary>
    public class splits
    {
        public Dictionary<string, double> dict = new Dictionary<string, double>();

        public void addSplit(string sublu, double percent)
        {
            dict.Add(sublu, percent);
        }
    }
}
