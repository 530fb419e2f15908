/*
 * Keeps, for each controller, a pipe-joined channel list inside the shelf row's ImportedChannel
 * text, parsed and rewritten through a CommaDelimitedDictionary keyed by the controller's
 * ImportedSystemID. RegisterChannelForController reads the list with GetChannelsForController,
 * appends a missing channel and writes the whole list back through SetChannelsForController, which
 * first turns a null column into an empty string. SetShelfIdAndDriveSlotCountFromDM works on its
 * own, copying catalog fields found by model identifier.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Collections;

using static GaldaLor.Synergy.Model.Portability.PortableModel;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Portability;


namespace GaldaLor.Synergy.Asup.Parsing
{
    public static class ShelfRowExtensionMethods
   {
       

        public static void InitializeImportedChannelColumnIfNecessary(this ShelfRow shelfRow)
        {
            if (shelfRow.IsImportedChannelNull())
            {
                shelfRow.ImportedChannel = string.Empty;
            }
        }        


        public static void RegisterChannelForController(this ShelfRow shelfRow, ControllerRow controller, string channel)
        {
            // The list returned is a new one, so adding to it changes nothing until it is written
            // back below.
            List<string> currentChannels = shelfRow.GetChannelsForController(controller);

            // A duplicate channel is skipped, so registering the same channel twice leaves the row
            // unchanged.
            if (currentChannels.Contains(channel))
            {
                return;
            }

            currentChannels.Add(channel);

            shelfRow.SetChannelsForController(controller, currentChannels);
        }


        public static List<string> GetChannelsForController(this ShelfRow shelfRow, ControllerRow controller)
        {
            if (shelfRow.IsImportedChannelNull())
            {
                return new List<string>();
            }
            CommaDelimitedDictionary controllerToChannels = new CommaDelimitedDictionary(shelfRow.ImportedChannel);

            if (!controllerToChannels.ContainsKey(controller.ImportedSystemID))
            {
                return new List<string>();
            }
            // A stored value of "a|b" yields ["a","b"], while an empty stored value yields an
            // empty list.
            return controllerToChannels[controller.ImportedSystemID].Split(new[] { '|' }, StringSplitOptions.RemoveEmptyEntries).ToList(); 
        }

        public static void SetChannelsForController(this ShelfRow shelfRow, ControllerRow controller, IEnumerable<string> channels)
        {            
            shelfRow.InitializeImportedChannelColumnIfNecessary();

            CommaDelimitedDictionary currentPayload = new CommaDelimitedDictionary(shelfRow.ImportedChannel);

            // An empty sequence stores an empty string for this controller instead of removing its
            // key.
            string newPayload = string.Join("|", channels.ToArray<string>());

            currentPayload[controller.ImportedSystemID] = newPayload;

            shelfRow.ImportedChannel = currentPayload.ToString();
        }

        public static void SetShelfIdAndDriveSlotCountFromDM(this ShelfRow shelfRow, DM dataManagerBasics)
        {
            DM.ShelfRow shelfFromDM = dataManagerBasics.Shelf.FindByShelfName(shelfRow.ImportedModelIdentifier);

            // When no catalog shelf matches, both fields keep their earlier values.
            if (shelfFromDM != null)
            {
                shelfRow.DM_ShelfId = shelfFromDM.ShelfId;
                shelfRow.DriveSlotCount = shelfFromDM.DriveSlotCount;
            }
        }
    }
}
