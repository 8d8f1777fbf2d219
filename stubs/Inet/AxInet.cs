// Stand-in for the Microsoft Internet Transfer Control wrapper (AxInetCtlsObjects): not the vendor's code.
// A plain Control (Mono has no ActiveX) that really downloads with WebClient, which honours http_proxy.
using System;
using System.ComponentModel;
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
        private const int icError = 11;
        private const int icResponseCompleted = 12;

        private readonly SynchronizationContext ui;

        // What the last Execute fetched, and how much of it GetChunk has handed out.
        private byte[] data = new byte[0];
        private int read;

        public AxInet()
        {
            ui = SynchronizationContext.Current ?? new WindowsFormsSynchronizationContext();
            // Like the control, it shows nothing.
            Visible = false;
        }

        // Raised on the UI thread: icResponseCompleted once GetChunk can read the data, icError if the fetch failed.
        public event DInetEvents_StateChangedEventHandler StateChanged;

        // Kept so the designer code stays as it is; Nothing is accepted.
        public AxHost.State OcxState { get; set; }

        public bool StillExecuting { get; private set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        // Starts fetching url and returns at once. The program only asks for "GET".
        public void Execute(object url, object operation)
        {
            StillExecuting = true;
            Task.Run(() =>
            {
                byte[] fetched = new byte[0];
                int state = icResponseCompleted;
                try
                {
                    using (var client = new WebClient())
                    {
                        fetched = client.DownloadData(Convert.ToString(url));
                    }
                }
                catch (Exception)
                {
                    state = icError;
                }
                ui.Post(s =>
                {
                    data = fetched;
                    read = 0;
                    StillExecuting = false;
                    StateChanged?.Invoke(this, new DInetEvents_StateChangedEvent(state));
                }, null);
            });
        }

        // The next size bytes of what Execute fetched (dataType 1, icByteArray); none once all are read.
        public object GetChunk(ref int size, ref object dataType)
        {
            byte[] chunk = new byte[Math.Min(size, data.Length - read)];
            Array.Copy(data, read, chunk, 0, chunk.Length);
            read += chunk.Length;
            return chunk;
        }
    }
}
