/*
 * Collects the key/value lines of the system-details section and, once input ends, turns them into
 * the sending controller's rows in the shared model. HandleAllLines is the only line handler. Each
 * non-null line goes to ExtractInfo, which fills asupInfoMap. The terminating null triggers
 * HandleEndOfFile, which records the controller and its storage system, names the partner if one
 * is listed, notifies SendingControllerFoundCallback and finally runs the version and model
 * refusal check.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Asup.Parsing.Expressions;
using ControllerRow = GaldaLor.Synergy.Model.Portability.PortableModel.ControllerRow;
using StorageSystemRow = GaldaLor.Synergy.Model.Portability.PortableModel.StorageSystemRow;

namespace GaldaLor.Synergy.Asup.Parsing
{
    internal class ParsesAsupInfo : ParsesAsupSections
    {
        /// <summary>
        /// Every key seen in the section with its value; a key that occurs twice keeps the later
        /// value.
        /// </summary>
        private readonly Dictionary<string, string> asupInfoMap;

        internal ParsesAsupInfo(AsupParser parser, string asupInfo) : base(parser, asupInfo)
        {
            this.NextLineHandler = HandleAllLines;

            asupInfoMap = new Dictionary<string, string>();
        }

        public Action<ControllerRow> SendingControllerFoundCallback { get; set; }

        public Dictionary<string, string> AsupInfo
        {
            get { return asupInfoMap; }
        }

        /// <summary>
        /// Lookup for optional keys: a missing key yields null, which the callers test with
        /// string.IsNullOrEmpty.
        /// </summary>
        private static string TryGet(IDictionary<string, string> info, string key)
        {
            string value;
            return
                info.TryGetValue(key, out value)
                    ? value
                    : null;
        }

        /// <summary>
        /// Lookup for required keys: a missing key becomes the Messenger's failure exception naming
        /// it. HandleEndOfFile reads all required keys before touching the model, so a missing one
        /// stops the section before any row is created.
        /// </summary>
        private string GetOrComplain(IDictionary<string, string> info, string key)
        {
            try
            {
                return info[key];
            }
            catch (KeyNotFoundException)
            {
                throw Messenger.MakeFailureException("required key not found in asup_info ({0})", key);
            }
        }

        private void HandleAllLines(string line)
        {
            if (line != null)
            {
                ExtractInfo(line);
            }
            else
            {
                HandleEndOfFile();
            }
        }

        private void ExtractInfo(string line)
        {
            List<string> keyAndValue;
            // The Expressions namespace is spelled out because inside this class the bare name
            // AsupInfo means the property. Only lines that split into exactly two pieces are kept;
            // other lines are skipped.
            keyAndValue = Expressions.AsupInfo.LineSplitter.Split(line).ToList();
            if (keyAndValue.Count == 2)
            {
                AsupInfo[keyAndValue[0]] = keyAndValue[1].TrimEnd();
            }
        }

        private void HandleEndOfFile()
        {
            var system_id = GetOrComplain(AsupInfo, "system_id");
            var sys_model = GetOrComplain(AsupInfo, "sys_model");
            var hostname = GetOrComplain(AsupInfo, "hostname");
            var asup_version = GetOrComplain(AsupInfo, "sys_version");
            var serialNumber = GetOrComplain(AsupInfo, "sys_serialno");
            var partner_system_id = TryGet(AsupInfo, "p0_system_id");
            var partner_hostname = TryGet(AsupInfo, "p0_hostname");
            ControllerRow sendingController;
            if (!string.IsNullOrEmpty(partner_system_id) && !partner_system_id.Equals("-"))
            {
                sendingController = PortableModel.AssertNewSystemFromImport(sys_model, system_id, partner_system_id);
            }
            else
            {
                sendingController = PortableModel.AssertNewSystemFromImport(sys_model, system_id);
            }
            StorageSystemRow system = sendingController.StorageSystemRow;
            sendingController.ImportedSystemID = system_id;
            sendingController.ImportedSerialNumber = serialNumber;
            sendingController.Name = hostname;
            system.ImportedModel = sys_model;
            system.ImportedOperatingSystemVersion = asup_version;
            FillInFoundPartnerDetails(partner_system_id, partner_hostname, system);
            OnSendingControllerFound(sendingController);
            // The refusal check runs last, after the controller is filled in and the callback has
            // run, so a refusal thrown here leaves those effects in place.
            new RefusesParsingByOntapVersionAndSystemModel(Messenger, AsupInfo).Check();
        }
        private void FillInFoundPartnerDetails(string partner_system_id, string partner_hostname, StorageSystemRow system)
        {
            ControllerRow partner = null;
            // An empty id or "-" means no partner is listed. Otherwise the partner is looked up in
            // the system just asserted and given the partner hostname, which is null when
            // p0_hostname was absent.
            if (!string.IsNullOrEmpty(partner_system_id) && !partner_system_id.Equals("-"))
            {
                partner = system.GetControllerBySystemId(partner_system_id);
                partner.Name = partner_hostname;
            }
        }

        private void OnSendingControllerFound(ControllerRow sendingController)
        {
            if (SendingControllerFoundCallback != null)
            {
                SendingControllerFoundCallback(sendingController);
            }
        }
    }
}
