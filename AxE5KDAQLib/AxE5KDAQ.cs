/*
 * Hosts the COM control named by the Clsid attribute in Windows Forms and relays its two events.
 * AttachInterfaces casts the created control to E5KDAQLib.E5KDAQ. CreateSink then links an
 * AxE5KDAQEventMulticaster to that object's _DE5KDAQEvents connection point, so it needs ocx set
 * first. Calls made on the multicaster reach OnError and OnEventArrived with this wrapper as
 * sender. DetachSink disconnects the cookie that CreateSink stored.
 */
using System.Windows.Forms;

namespace AxE5KDAQLib {
    /// <summary>
    /// Windows Forms wrapper of the E5KDAQ control: relays the control's events, with itself as sender.
    /// </summary>
    [AxHost.Clsid("{9a0359b1-f44a-48ea-9291-912d5a2bf5a5}")]
    public class AxE5KDAQ : AxHost {
        private E5KDAQLib.E5KDAQ ocx;

        private AxE5KDAQEventMulticaster eventMulticaster;

        private AxHost.ConnectionPointCookie cookie;

        public AxE5KDAQ() : base("9a0359b1-f44a-48ea-9291-912d5a2bf5a5") {
        }

        public event _DE5KDAQEvents_OnErrorEventHandler OnError;

        public event _DE5KDAQEvents_OnEventArrivedEventHandler OnEventArrived;

        protected override void AttachInterfaces() {
            ocx = (E5KDAQLib.E5KDAQ)GetOcx();
        }

        protected override void CreateSink() {
            eventMulticaster = new AxE5KDAQEventMulticaster(this);
            cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(E5KDAQLib._DE5KDAQEvents));
        }

        protected override void DetachSink() {
            cookie.Disconnect();
        }

        internal void RaiseOnOnError(object sender, _DE5KDAQEvents_OnErrorEvent e) {
            // Checking for null drops a call when no handler is subscribed.
            if (OnError != null) {
                OnError(sender, e);
            }
        }

        internal void RaiseOnOnEventArrived(object sender, _DE5KDAQEvents_OnEventArrivedEvent e) {
            if (OnEventArrived != null) {
                OnEventArrived(sender, e);
            }
        }
    }
}
