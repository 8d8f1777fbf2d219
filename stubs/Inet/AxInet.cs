// Stand-in for the Microsoft Internet Transfer Control wrapper (AxInetCtlsObjects): not the vendor's code.
// A plain Control (Mono has no ActiveX) that really downloads with WebClient, which honours http_proxy.
using System;
using System.ComponentModel;
using System.IO;
using System.Net;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;

namespace AxInetCtlsObjects
{
    public delegate void DInetEvents_StateChangedEventHandler(object sender, DInetEvents_StateChangedEvent e);

    public class DInetEvents_StateChangedEvent
    {
        public int state;

        public DInetEvents_StateChangedEvent(int state)
        {
            this.state = state;
        }
    }

    public class AxInet : Control, ISupportInitialize
    {
        public const int icError = 11;
        public const int icResponseCompleted = 12;

        private readonly SynchronizationContext ui;

        public AxInet()
        {
            ui = SynchronizationContext.Current ?? new WindowsFormsSynchronizationContext();
            // Like the control, it shows nothing.
            Visible = false;
        }

        // Raised on the UI thread: icResponseCompleted once the file is written, icError if the fetch failed.
        public event DInetEvents_StateChangedEventHandler StateChanged;

        // Kept so the designer code stays as it is; Nothing is accepted.
        public AxHost.State OcxState { get; set; }

        public string URL { get; private set; } = "";
        public bool StillExecuting { get; private set; }

        // The HTTP status of the last fetch (200 when it succeeded), 0 when no server answered.
        public int ResponseCode { get; private set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        // Starts fetching url into fileName and returns at once.
        public void Download(string url, string fileName)
        {
            URL = url;
            StillExecuting = true;
            Task.Run(() =>
            {
                int code;
                int state = icResponseCompleted;
                try
                {
                    byte[] data;
                    using (var client = new WebClient())
                    {
                        data = client.DownloadData(url);
                    }
                    File.WriteAllBytes(fileName, data);
                    code = 200;
                }
                catch (Exception ex)
                {
                    var response = (ex as WebException)?.Response as HttpWebResponse;
                    code = response == null ? 0 : (int)response.StatusCode;
                    state = icError;
                }
                ui.Post(s =>
                {
                    ResponseCode = code;
                    StillExecuting = false;
                    StateChanged?.Invoke(this, new DInetEvents_StateChangedEvent(state));
                }, null);
            });
        }
    }
}
