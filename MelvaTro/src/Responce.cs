/*
 * Carries one shop reply: result text, details, session ID, and a download-link list that starts
 * empty and has no setter.
 */
using System.Collections.Generic;

namespace MelvaTro
{
    public class Responce
    {
        private List<string> _download_url = new List<string>();

        public string Result { get; set; }

        public string Details { get; set; }

        public List<string> Download_url
        {
            get { return _download_url; }
        }

        public string Session_ID { get; set; }
    }
}
