/*
 * Loads a message list from a remote XML feed, keeps only the entries addressed to this
 * application, sorts them by id and pages through them in a dialog whose buttons, instruction text
 * and close permission are recalculated after every page change or acknowledgement. Two id values
 * are stored in user settings under the "MessageOfTheDay" section: the highest acknowledged
 * required id and the highest optional id. On load, these are compared with the feed to choose the
 * first page. Required messages must be acknowledged in id order before Next or Close becomes
 * available. The highest required id is saved only once every required message has been
 * acknowledged. Any failure during loading or the first display leaves IsConnected false.
 */
using System;
using System.Windows;
using System.Collections.Generic;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Common.Utility;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Metrics;
using System.Xml;
using System.Linq;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class MessageOfTheDayViewModel
    {
        private const string InstructionTextMuskAcknowledge = "This message requires acknowledgement that you have read it. Click the button to indicate that you have read it.";
        private const string InstructionTextMoreAcknowledge = "More required messages. Please read all required messages.";
        private const string InstructionTextMoreOptional = "More non-required messages exist.";
        private const string InstructionTextAllRead = "";
        private const string LastOptionalKey = "nLastOptional";
        private const string LastAcknowledgedKey = "nLastAcked";
        /// <summary>
        /// Entries whose AppId elements contain this value, or that have no AppId element at all,
        /// are kept when loading.
        /// </summary>
        private const string DEFAULT_MOTD_APP_ID = "com.galdalor.teso.synergy";
        private const string XML_APPID_KEY = "AppId";

        /// <summary>
        /// Sorting a list of these orders it by ascending Id, because CompareTo returns the
        /// difference of the two ids.
        /// </summary>
        private class MOTD : IComparable
        {
            private string url;
            public string Url
            {
                get { return url; }
                set { url = value; }
            }

            private int id;
            public int Id
            {
                get { return id; }
                set { id = value; }
            }

            private bool acknowledge;
            public bool Acknowledge
            {
                get { return acknowledge; }
                set { acknowledge = value; }
            }

            public int CompareTo(object obj)
            {
                MOTD abt = obj as MOTD;
                return (this.id - abt.id);
            }
        }

        /// <summary>
        /// Sorted by ascending id, so the last required and last optional entries also carry the
        /// highest ids of their kind.
        /// </summary>
        List<MOTD> messages;
        List<string> registeredAppIds;
        int currentPageIndex = 0;
        bool newMessageExists = false;
        /// <summary>
        /// Highest required id acknowledged in this session; it starts at 0 and is not read from
        /// settings.
        /// </summary>
        int lastAcknowledgedId = 0;
        /// <summary>
        /// Highest optional id displayed in this session; it is used only to log each newly seen
        /// optional message once.
        /// </summary>
        int lastOptionalId = 0;
        bool isConnected;
        public bool NewMessageExists { get { return newMessageExists; } }
        public bool IsConnected { get { return isConnected; } }

        public ComposableCommand CloseDialogBox { get; set; }

        private string instructions;
        public string Instructions
        {
            get { return instructions; }
            set { instructions = value; }
        }

        private string devDebug;
        public string DevDebug
        {
            get { return devDebug; }
            set { devDebug = value; }
        }

        private Visibility isDevVisible;
        public Visibility IsDevVisible
        {
            get { return isDevVisible; }
            set { isDevVisible = value; }
        }

        private Visibility isAcknowledgeVisible;
        public Visibility IsAcknowledgeVisible
        {
            get { return isAcknowledgeVisible; }
            set { isAcknowledgeVisible = value; }
        }

        private Uri uri;
        public Uri URI
        {
            get { return uri; }
            set { uri = value; }
        }

        public ComposableCommand AcknowledgeButtonCommand { get; private set; }
        public ComposableCommand PreviousButtonCommand { get; private set; }
        public ComposableCommand NextButtonCommand { get; private set; }
        public ComposableCommand CloseButtonCommand { get; private set; }

        bool isAcknowledgeEnabled = false;
        public bool IsAcknowledgeEnabled
        {
            get { return isAcknowledgeEnabled; }
            set { isAcknowledgeEnabled = value; }
        }

        bool isPreviousEnabled = false;
        public bool IsPreviousEnabled
        {
            get { return isPreviousEnabled; }
            set { isPreviousEnabled = value; }
        }

        bool isNextEnabled = false;
        public bool IsNextEnabled
        {
            get { return isNextEnabled; }
            set { isNextEnabled = value; }
        }

        bool isCloseEnabled = false ;
        public bool IsCloseEnabled
        {
            get { return isCloseEnabled; }
            set { isCloseEnabled = value; }
        }

        public MessageOfTheDayViewModel()
        {
            registeredAppIds = new List<string>();
            registeredAppIds.Add(DEFAULT_MOTD_APP_ID);
            AttachCommands();
            InitializeMessages();
        }

        void AttachCommands()
        {
            AcknowledgeButtonCommand = new ComposableCommand(this.AcknowledgeButtonPressed);
            PreviousButtonCommand = new ComposableCommand(this.PreviousButtonPressed);
            NextButtonCommand = new ComposableCommand(this.NextButtonPressed);
            CloseButtonCommand = new ComposableCommand(this.CloseButtonPressed);
        }

        void InitializeMessages()
        {
            string xml = "http://motd.synergy.example/motd/SynergyMessageOfTheDayDev.xml";

            LoadXml(xml);
        }

        void LoadXml(string xml)
        {
            try
            {
                XmlDocument document = new XmlDocument();
                document.XmlResolver = null;
                // Any failure from here on falls into the catch: a download or parse error, a
                // missing ID, URL or MustAcknowledge element (null dereference), a non-numeric ID,
                // or a settings or URL error during the first display.
                document.Load(xml);

                XmlNode root = document.SelectSingleNode("MessageOfTheDay");
                if (root != null)
                {
                    XmlNodeList messageList = root.SelectNodes("Message");
                    if (messageList != null)
                    {
                        // The list is assigned before the loop, so if a later entry throws, the
                        // entries already added remain in the list.
                        messages = new List<MOTD>();
                        foreach (XmlNode msg in messageList)
                        {
                            if (IsIntersectDefault(msg.SelectNodes(XML_APPID_KEY)))
                            {
                                messages.Add(new MOTD()
                                {
                                    Id = int.Parse(msg.SelectSingleNode("ID").InnerText),
                                    Url = msg.SelectSingleNode("URL").InnerText,
                                    Acknowledge = msg.SelectSingleNode("MustAcknowledge").InnerText.ToUpper().Equals("YES")
                                });
                            }
                        }

                        // The GetLast*MessageId methods and the page index logic both depend on
                        // this ascending id order.
                        messages.Sort();

                        CheckForNewMessages();
                        isConnected = true;

                    }
                }
            }
            catch
            {
                isConnected = false;
            }
        }

        void CheckForNewMessages()
        {
            // Example: the feed has ids 1 (required), 2 (optional) and 5 (required). With nothing
            // stored, the acknowledged default is -1, and -1 < 5 makes this true, so paging starts
            // at index 0. With 5 and 2 already stored, it is false and the dialog opens on the
            // last page, id 5.
            newMessageExists = (GetValueForLastAcknowledged() < GetLastAcknowledgedMessageId()) || (GetValueForLastOptional() < GetLastOptionalMessageId());

            currentPageIndex = newMessageExists ? 0 : messages.Count - 1;
            DisplayPage();
        }

        int GetValueForLastAcknowledged()
        {
            // The default of -1 lies below any id, so a first run always counts as new when a
            // required message exists. The optional default of 0 makes optional ids of 0 or less
            // count as already read.
            return int.Parse(SynergySettings.Instance.GetValue("MessageOfTheDay", LastAcknowledgedKey, "-1"));
        }

        int GetValueForLastOptional()
        {
            return int.Parse(SynergySettings.Instance.GetValue("MessageOfTheDay", LastOptionalKey, "0"));
        }

        void DisplayPage()
        {
            MOTD message = GetCurrentMessage();
            uri = new Uri(message.Url);
            NotifyPropertyChanged("URI");

            // The metric is logged only when an optional page shows a higher id than any optional
            // page shown before; revisiting a page or going back to a lower id logs nothing.
            if (!message.Acknowledge && message.Id > lastOptionalId)
            {
                // a non required message was displayed and the Id is larger than a previous one displayed
                lastOptionalId = message.Id;
                SynergyMetricsLog.Instance.Log(ModCommon.IdSynergyApp, (int)MetricCode.MessageOfTheDayRead, 0, lastOptionalId.ToString());
            }

            EnableDisableButtons();
        }

        void EnableDisableButtons()
        {
            MOTD message = GetCurrentMessage();

            // The comparison uses the stored value rather than lastAcknowledgedId. A required page
            // acknowledged in this session therefore keeps its button enabled until the last
            // required one is acknowledged and saved.
            isAcknowledgeEnabled = (message.Acknowledge && message.Id > GetValueForLastAcknowledged());
            NotifyPropertyChanged("IsAcknowledgeEnabled");

            isAcknowledgeVisible = message.Acknowledge ? Visibility.Visible : Visibility.Collapsed;
            NotifyPropertyChanged("IsAcknowledgeVisible");

            // if no new messages available, or last one acknowledged
            isCloseEnabled = GetValueForLastAcknowledged() >= GetLastAcknowledgedMessageId();
            NotifyPropertyChanged("IsCloseEnabled");

            isPreviousEnabled = (currentPageIndex > 0);
            NotifyPropertyChanged("IsPreviousEnabled");

            // Next is blocked on a required page until it has been acknowledged in this session or
            // was already covered by the stored value, which disables its button. This forces
            // required messages to be read in id order.
            isNextEnabled = (currentPageIndex < (messages.Count - 1)) && 
                (!message.Acknowledge || lastAcknowledgedId >= message.Id || !isAcknowledgeEnabled);
            NotifyPropertyChanged("IsNextEnabled");

            UpdateInstructions();
            DevDebugUpdate();

            DialogBox.AllowWindowClose(isCloseEnabled);

            // persist the new value
            if (isCloseEnabled)
            {
                SynergySettings.Instance.SetValue("MessageOfTheDay", LastOptionalKey, GetLastOptionalMessageId().ToString());
            }
        }

        void UpdateInstructions()
        {
            MOTD message = GetCurrentMessage();

            // While Close is blocked, a required page with its button enabled that is still
            // unacknowledged in this session shows the must-acknowledge text. Any other page,
            // including one just acknowledged, shows the text asking to read the remaining
            // required messages.
            if (!isCloseEnabled)
                instructions = (message.Acknowledge && message.Id > lastAcknowledgedId && isAcknowledgeEnabled) ? InstructionTextMuskAcknowledge : InstructionTextMoreAcknowledge;
            else if (GetLastOptionalMessageId() > GetValueForLastOptional())
                instructions = InstructionTextMoreOptional;
            else
                instructions = InstructionTextAllRead;

            NotifyPropertyChanged("Instructions");
        }

        void DevDebugUpdate()
        {
            MOTD message = GetCurrentMessage();

            if (ModCommon.DeveloperFlag)
            {
                devDebug = "index:" + currentPageIndex + " of " + (messages.Count - 1) + ",id:" + message.Id + ",ackd:" + lastAcknowledgedId + ",ackRq:" + GetLastAcknowledgedMessageId() + ",lastOpt:" + GetLastOptionalMessageId();
                isDevVisible = Visibility.Visible;
            }
            else
            {
                devDebug = string.Empty;
                isDevVisible = Visibility.Collapsed;
            }
            
            NotifyPropertyChanged("DevDebug");
            NotifyPropertyChanged("IsDevVisible");

        }

        /// <summary>
        /// The class does not declare this interface itself. The cast through object compiles, and
        /// it succeeds only if the type implements the interface at run time; otherwise it throws
        /// InvalidCastException.
        /// </summary>
        void NotifyPropertyChanged(string propertyName)
        {
            ((IHaveOnPropertyChangedMethod)(object)this).OnPropertyChanged(propertyName);
        }

        MOTD GetCurrentMessage()
        {
            // Throws if the list is empty, because CheckForNewMessages then sets the index to -1.
            return messages[currentPageIndex];
        }

        int GetLastAcknowledgedMessageId()
        {
            // Because the list is sorted, this is the highest required id, or 0 when no message
            // requires acknowledgement.
            MOTD msg = messages.FindAll(m => m.Acknowledge).LastOrDefault();
            if (msg == null) return 0;
            return msg.Id;
        }

        int GetLastOptionalMessageId()
        {
            MOTD msg = messages.FindAll(m => !m.Acknowledge).LastOrDefault();
            if (msg == null) return 0;
            return msg.Id;
        }

        void AcknowledgeButtonPressed()
        {
            MOTD message =  GetCurrentMessage();

            // The check for a higher id keeps lastAcknowledgedId from moving backward when an
            // earlier page is acknowledged again.
            if (message.Acknowledge && message.Id > lastAcknowledgedId)
            {
                lastAcknowledgedId = message.Id;
                SynergyMetricsLog.Instance.Log(ModCommon.IdSynergyApp, (int)MetricCode.MessageOfTheDayRead, 0, lastAcknowledgedId.ToString());
            }
                        
            // persist the new value only if we have acknowledge all pages
            if (lastAcknowledgedId == GetLastAcknowledgedMessageId() )
            {
                SynergySettings.Instance.SetValue("MessageOfTheDay", LastAcknowledgedKey, lastAcknowledgedId.ToString());
            }

            EnableDisableButtons();
        }

        void PreviousButtonPressed()
        {
            currentPageIndex--;
            // Stepping below the first page wraps to the last page, though IsPreviousEnabled is
            // false at index 0.
            currentPageIndex = (currentPageIndex < 0) ? messages.Count - 1 : currentPageIndex;
            DisplayPage();
        }

        void NextButtonPressed()
        {
            currentPageIndex++;
            // Stepping past the last page wraps to the first page, though IsNextEnabled is false
            // at the last index.
            currentPageIndex = (currentPageIndex >= messages.Count) ? 0 : currentPageIndex;
            DisplayPage();
        }

        void CloseButtonPressed()
        {
            CloseMessageDialogBox();
        }

        void CloseMessageDialogBox()
        {
            // The dialog closes only if whoever shows it has assigned this command; otherwise the
            // button does nothing.
            if (CloseDialogBox != null)
            {
                CloseDialogBox.Execute(null);
            }
        }

        private bool IsIntersectDefault(XmlNodeList b)
        {
            // A message with no AppId elements applies to every application and is kept.
            if (b == null || b.Count < 1) return true;

            foreach (XmlNode obj in b)
            {
                if (DEFAULT_MOTD_APP_ID.Equals(obj.InnerText)) return true;
            }
            return false;
        }
    }
}
