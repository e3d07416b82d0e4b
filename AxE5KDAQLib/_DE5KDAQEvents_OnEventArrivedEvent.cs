/*
 * Defines an argument class that carries a short event type code, and a handler delegate that
 * receives the sender plus that argument.
 */
namespace AxE5KDAQLib
{
    public class _DE5KDAQEvents_OnEventArrivedEvent
    {
        /// <summary>
        /// A public mutable field, so any handler can read or overwrite it.
        /// </summary>
        public short eventType;
        /// <summary>
        /// 创建 OnEventArrived 事件参数对象。
        /// </summary>
        public _DE5KDAQEvents_OnEventArrivedEvent(short eventType)
        {
            this.eventType = eventType;
        }
    }

    /// <summary>
    /// _DE5KDAQEvents_OnEventArrivedEventHandler表示OnEventArrived事件的消息处理方法。
    /// </summary>
    public delegate void _DE5KDAQEvents_OnEventArrivedEventHandler(object sender, _DE5KDAQEvents_OnEventArrivedEvent e);

}
