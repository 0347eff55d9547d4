/*
 * Reads MaxFileUploadMB via getConfigInt32 on first access and caches it statically; -1 marks not
 * yet read, so a configured -1 is re-read.
 */
using Privenex.Util;

namespace Privenex.Catalogos.Net
{

    public class Configuracion : ConfiguracionBase
    {
        private static int _FileMax = -1;
        public static int FileMaxMB
        {
            get
            {
                if (_FileMax == -1)
                {
                    _FileMax = ConfiguracionBase.getConfigInt32("MaxFileUploadMB");
                }
                return _FileMax;
            }
        }
    }
}
