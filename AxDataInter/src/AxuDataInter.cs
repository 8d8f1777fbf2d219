namespace AxDataInter
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices.ComTypes;
    using System.Windows.Forms;

    public delegate void __uDataInter_DataReceivedEventHandler(object sender, __uDataInter_DataReceivedEvent e);

    /// <summary>
    /// Windows Forms wrapper of the uDataInter control. It derives from Control, as Mono cannot show an
    /// AxHost; OcxState and ISupportInitialize are kept for the designer code. The control is made with
    /// CreateObject("DataInter.uDataInter") and its events reach AxuDataInterEventMulticaster through the
    /// control's connection point for DataInter.__uDataInter; they are raised on the thread that owns
    /// the window of the form it is on. Like the control, it shows nothing.
    /// </summary>
    public class AxuDataInter : Control, ISupportInitialize
    {
        private DataInter._uDataInter ocx;
        private IConnectionPoint connectionPoint;
        private int cookie;

        public AxuDataInter()
        {
            ocx = (DataInter._uDataInter)Microsoft.VisualBasic.Interaction.CreateObject("DataInter.uDataInter");
            CreateSink();
            Visible = false;
        }

        public event __uDataInter_DataReceivedEventHandler DataReceived;
        public event EventHandler ReceptorConnected;
        public event EventHandler ReceptorDisconnected;

        public AxHost.State OcxState { get; set; }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        public virtual bool Connect(int channelNum)
        {
            return ocx.Connect(channelNum);
        }

        public virtual void Finish()
        {
            ocx.Finish();
        }

        public virtual bool SendData(ref string data, bool blockToSelf = false)
        {
            return ocx.SendData(ref data, blockToSelf);
        }

        public virtual int Receptors
        {
            get { return ocx.Receptors; }
        }

        private void CreateSink()
        {
            Guid events = typeof(DataInter.__uDataInter).GUID;
            ((IConnectionPointContainer)ocx).FindConnectionPoint(ref events, out connectionPoint);
            connectionPoint.Advise(new AxuDataInterEventMulticaster(this), out cookie);
        }

        private void DetachSink()
        {
            connectionPoint.Unadvise(cookie);
            connectionPoint = null;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && connectionPoint != null)
            {
                DetachSink();
                ocx.Finish();
            }
            base.Dispose(disposing);
        }

        internal void RaiseOnDataReceived(object sender, __uDataInter_DataReceivedEvent e)
        {
            OnUIThread(() => { if (DataReceived != null) DataReceived(sender, e); });
        }

        internal void RaiseOnReceptorConnected(object sender, EventArgs e)
        {
            OnUIThread(() => { if (ReceptorConnected != null) ReceptorConnected(sender, e); });
        }

        internal void RaiseOnReceptorDisconnected(object sender, EventArgs e)
        {
            OnUIThread(() => { if (ReceptorDisconnected != null) ReceptorDisconnected(sender, e); });
        }

        private void OnUIThread(MethodInvoker raise)
        {
            Control owner = TopLevelControl ?? this;
            if (owner.IsHandleCreated && owner.InvokeRequired)
                owner.Invoke(raise);
            else
                raise();
        }
    }
}
