/*
 * Derives capacity figures from an in-memory filer DataSet combined with a drive catalogue.
 * Per-controller methods select aggregate, volume or LUN rows by filerid and add each row's size
 * into ref totals. Per-aggregate and per-volume methods do the same for the volumes and LUNs they
 * contain. Aggregate usable and raw sizes are built up from raid group disk rows, where a
 * substring test on each disk model routes it either to a catalogue drive or to a V-Series LUN
 * entry by name. Volume figures depend on autosize: fixed volumes use their stated size, while
 * autosized ones use the helper's sum of their contained LUNs and qtrees.
 */
using System;
using System.Linq;
using System.Data;
using GaldaLor.Synergy.Data.SDI;
using GaldaLor.Synergy.Data.DM;
using System.Windows.Forms;

namespace GaldaLor.Synergy.SEA.Model
{
    public class SpaceCalculator
    {
        public const string SNAPDRIVE_VERSION5 = "SnapDrive for Windows 5";
        public const string SNAPDRIVE_VERSION6 = "SnapDrive for Windows 6";
        /// <summary>
        /// Compared against the FlexVol Guarantee in GetFlexvolGuaranteedSpace; the match is exact
        /// and case-sensitive.
        /// </summary>
        public const string VolSpaceGuarantee_Volume = "volume";
        public const string VolSpaceGuarantee_None = "none";

        private FilerDataSet filerDS;
        private DBHelper helper;
        public SpaceCalculator(FilerDataSet ds)
        {
            filerDS = ds;
            // The helper is built on the same dataset instance, so the sub-container sizes it
            // returns come from the same rows this class reads.
            helper = new DBHelper(filerDS);
        }

        /// <summary>
        /// Sets count to the controller's aggregate number and adds their usable sizes into size.
        /// size is not reset, so it must start at zero to get a per-controller total. Each
        /// aggregate is measured in MB, and the sum is converted once at the end when another unit
        /// is asked for.
        /// </summary>
        public void getAggrSpaceByController(int filerid, ref int count, ref double size, string unit = "MB")
        {
            FilerDataSet.AggregateRow[] _arows = null;
            double _asize = 0;
            _arows = (FilerDataSet.AggregateRow[])filerDS.Aggregate.Select("filerid = " + filerid);
            count = _arows.Length;
            foreach (FilerDataSet.AggregateRow ar in _arows)
            {
                //calculate aggr usable space
                _asize = AggrUsableSize(ar, "MB");
                size = size + _asize;
            }
            if (unit != "MB")
            {
                size = DBHelper.ConvertSize(size, "MB", unit);
            }
        }

        /// <summary>
        /// Raw sizes are summed in GB. With the default unit of "MB", the GB sum is converted to MB
        /// at the end, and a unit of "GB" skips conversion. size accumulates onto its entry value.
        /// </summary>
        public void getAggrRawSpaceByController(int filerid, ref int count, ref double size, string unit = "MB")
        {
            FilerDataSet.AggregateRow[] _arows = null;
            double _asize = 0;
            _arows = (FilerDataSet.AggregateRow[])filerDS.Aggregate.Select("filerid = " + filerid);
            count = _arows.Length;
            foreach (FilerDataSet.AggregateRow ar in _arows)
            {
                _asize = getAggrRawGBSize(ar);
                size = size + _asize;
            }
            if (unit != "GB")
            {
                size = DBHelper.ConvertSize(size, "GB", unit);
            }
        }

        /// <summary>
        /// Converts each volume's stated size straight into the requested unit, with no autosize or
        /// snapshot-reserve handling. size accumulates onto its entry value.
        /// </summary>
        public void getVolSpaceByController(int filerid, ref int count, ref double size, string unit = "MB")
        {
            FilerDataSet.FlexVolRow[] _vrows = null;
            _vrows = (FilerDataSet.FlexVolRow[])filerDS.FlexVol.Select("filerid = " + filerid);
            count = _vrows.Length;
            foreach (FilerDataSet.FlexVolRow vr in _vrows)
            {
                size = size + DBHelper.ConvertSize(vr.Size, vr.Unit, unit);
            }
        }

        /// <summary>
        /// Each LUN's stated size is converted directly into the requested unit and added to the
        /// entry value of size.
        /// </summary>
        public void getLUNSpaceByController(int filerid, ref int count, ref double size, string unit = "MB")
        {
            FilerDataSet.LUNRow[] _lrows = null;
            _lrows = (FilerDataSet.LUNRow[])filerDS.LUN.Select("filerid = " + filerid);
            count = _lrows.Length;
            foreach (FilerDataSet.LUNRow lr in _lrows)
            {
                size = size + DBHelper.ConvertSize(lr.Size, lr.Unit, unit);
            }
        }

        /// <summary>
        /// Unlike the per-controller methods, pSize and gsize are zeroed first, so the outputs hold
        /// only this aggregate's volumes. Each volume adds its provisioned space, and adds the same
        /// amount as guaranteed space where its guarantee allows.
        /// </summary>
        public void GetFlexvolSpaceByAggr(long AggrID, ref double pSize, ref double gsize, ref long volCount, string unit = "MB")
        {
            FilerDataSet.FlexVolRow[] _vrows = null;
            pSize = 0;
            gsize = 0;

            //get volume  
            _vrows = (FilerDataSet.FlexVolRow[])filerDS.FlexVol.Select("AggregateID = " + AggrID);
            volCount = _vrows.Length;
            foreach (FilerDataSet.FlexVolRow vr in _vrows)
            {
                pSize = pSize + GetFlexvolProvisionedSpace(vr, unit);
                gsize = gsize + GetFlexvolGuaranteedSpace(vr, unit);
            }
        }

        /// <summary>
        /// Counts the volume rows in the aggregate without computing any sizes.
        /// </summary>
        public long GetFlexvolVolCount(long AggrID)
        {
            FilerDataSet.FlexVolRow[] _vrows = null;
            _vrows = (FilerDataSet.FlexVolRow[])filerDS.FlexVol.Select("AggregateID = " + AggrID);
            return _vrows.Length;
        }

        /// <summary>
        /// Volumes with a null or "volume" guarantee count their full provisioned space. Any other
        /// guarantee value, "none" included, yields 0. GetAggrUsedSpace_MB sums these results per
        /// aggregate.
        /// </summary>
        public double GetFlexvolGuaranteedSpace(FilerDataSet.FlexVolRow fr, string unit = "MB")
        {
            double fSize = 0;
            if (fr.IsGuaranteeNull() || fr.Guarantee == VolSpaceGuarantee_Volume) //space is reserved in the aggregate
                fSize = GetFlexvolProvisionedSpace(fr, unit);
            else
                fSize = 0;
            return fSize;
        }

        /// <summary>
        /// Fixed volumes report their stated size. Autosized volumes report the helper's MB sum of
        /// contained LUNs and qtrees, which takes FractionalReserve into account, and then convert
        /// that sum to the requested unit.
        /// </summary>
        public double GetFlexvolProvisionedSpace(FilerDataSet.FlexVolRow fr, string unit = "MB")
        {
            double fSize = 0;
            if (fr.AutoSize == false)
            {
                fSize = DBHelper.ConvertSize(fr.Size, fr.Unit, unit);
            }
            else //get sum of lun and comfirmd qtree
            {
                fSize = helper.GetVolumeSubContainerSize_MB(fr.FlexVolID, fr.FractionalReserve);
                // SnapReserve is used as a fraction here: 1000 MB of contents with SnapReserve 0.2
                // gives 1200 MB.
                fSize = fSize * (1 + fr.SnapReserve);
                fSize = DBHelper.ConvertSize(fSize, "MB", unit);
            }
            return fSize;
        }

        public double GetLUNProvisionedSpace(FilerDataSet.LUNRow lr, string unit = "MB")
        {
            return DBHelper.ConvertSize(lr.Size, lr.Unit, unit);
        }

        /// <summary>
        /// Sums provisioned size, allocated size, snapshot space and fractional reserve space
        /// across one volume's LUNs. All four outputs accumulate onto their entry values, while
        /// lunCount is overwritten.
        /// </summary>
        public void getLUNSpaceByVol(int volid, double fractionReserve, ref double pSize, ref double asize, ref double reservedSize, ref long lunCount, ref double snapshotSize, string unit = "MB")
        {
            FilerDataSet.LUNRow[] _lrows = null;
            _lrows = (FilerDataSet.LUNRow[])filerDS.LUN.Select("volumeID = " + volid);
            lunCount = _lrows.Length;
            Double allocatedper = 0;
            foreach (FilerDataSet.LUNRow lr in _lrows)
            {
                // A missing AllocatedPct means fully allocated. Otherwise the percentage is
                // converted to an integer and divided by 100, so 50 on a 200 GB LUN adds 100 GB to
                // asize.
                if (lr.IsAllocatedPctNull())
                    allocatedper = 1;
                else
                    allocatedper = Convert.ToInt32(lr.AllocatedPct) / 100d;

                asize = asize + DBHelper.ConvertSize((lr.Size * allocatedper), lr.Unit, unit);
                pSize = pSize + GetLUNProvisionedSpace(lr, unit);
                //contains LUN snapshot
                if (lr.SnapForChanges > 0)
                {
                    // SnapForChanges is a percentage of the LUN size: 20 on a 200 GB LUN adds 40
                    // GB.
                    snapshotSize = snapshotSize + DBHelper.ConvertSize((lr.Size * lr.SnapForChanges / 100), lr.Unit, unit);
                }
                // Reserve space is counted only for reserved LUNs that also have snapshot change
                // space. It uses the volume's fractionReserve as a percentage, so 100 on a 200 GB
                // LUN adds 200 GB.
                if (lr.Reserved && lr.SnapForChanges > 0)
                {
                    reservedSize = reservedSize + DBHelper.ConvertSize((lr.Size * fractionReserve / 100), lr.Unit, unit);
                }
            }
        }

        /// <summary>
        /// Get app allocated storage space
        /// </summary>
        /// <param name="arow"></param>
        /// <returns></returns>
        public double getApplicationAllocatedSpace(FilerDataSet.ApplicationRow arow)
        {
            // Each container kind is measured differently, and snapshotSize is reused to hold the
            // container's size in its own unit before conversion into the application's unit. Each
            // ContainerID must match a row in the table for its type.
            double snapshotSize = 0;
            double _aSize = 0;
            FilerDataSet.FlexVolRow _vrow = null;
            FilerDataSet.LUNRow _lrow = null;
            FilerDataSet.AggregateRow _arow = null;

            foreach (FilerDataSet.ApplicationStorageRow row in arow.GetApplicationStorageRows())
            {
                // ContainerType is converted to Int16 and cast to NodeType. Values matching no
                // case add nothing.
                switch ((DBHelper.NodeType)Convert.ToInt16(row.ContainerType))
                {
                    case DBHelper.NodeType.Aggregate:
                        _arow = filerDS.Aggregate.FindByAggregateID(row.ContainerID);
                        _aSize += AggrUsableSize(_arow, arow.Unit);
                        break;
                    case DBHelper.NodeType.FlexVolume:
                        _vrow = filerDS.FlexVol.FindByFlexVolID(row.ContainerID);
                        if (_vrow.AutoSize) //return volume space
                        {
                            // Autosized volumes count their contents without the snapshot-reserve
                            // growth that GetFlexvolProvisionedSpace applies.
                            snapshotSize = helper.GetVolumeSubContainerSize_MB(_vrow.FlexVolID, _vrow.FractionalReserve);
                            _aSize += GaldaLor.Synergy.Data.SDI.DBHelper.ConvertSize(snapshotSize, "MB", arow.Unit);
                        }
                        else //return volume size less snapshot reserve
                        {
                            // Fixed volumes exclude the snapshot reserve fraction: 100 GB with
                            // SnapReserve 0.2 gives 80 GB.
                            snapshotSize = _vrow.Size * (1f - _vrow.SnapReserve);
                            _aSize += GaldaLor.Synergy.Data.SDI.DBHelper.ConvertSize(snapshotSize, _vrow.Unit, arow.Unit);
                        }
                        break;
                    case DBHelper.NodeType.LUN:
                        _lrow = filerDS.LUN.FindByLUNID(row.ContainerID);
                        _aSize += GaldaLor.Synergy.Data.SDI.DBHelper.ConvertSize(_lrow.Size, _lrow.Unit, arow.Unit);
                        break;
                    case DBHelper.NodeType.Qtree:
                        // A qtree counts the contents of its whole parent volume, so two qtrees of
                        // one volume both add that volume's total.
                        _vrow = filerDS.Qtree.FindByQtreeID(row.ContainerID).FlexVolRow;
                        snapshotSize = helper.GetVolumeSubContainerSize_MB(_vrow.FlexVolID, _vrow.FractionalReserve);
                        _aSize += GaldaLor.Synergy.Data.SDI.DBHelper.ConvertSize(snapshotSize, "MB", arow.Unit);
                        break;
                }
            }
            return _aSize;
        }


        /// <summary>
        /// Calculate aggr usable space based on aggrid
        /// </summary>
        /// <param name="aggrid"></param>
        /// <returns></returns>
        public UInt64 AggrUsableSize(int aggrid, string unit = "MB")
        {
            ulong _totalsize = 0;
            // Unknown IDs give 0 instead of reaching the row overload.
            FilerDataSet.AggregateRow ar = filerDS.Aggregate.FindByAggregateID(aggrid);
            if (ar == null) return 0;
            _totalsize = AggrUsableSize(ar, unit);
            return _totalsize;
        }

        public UInt64 AggrUsableSize(FilerDataSet.AggregateRow ar, string unit = "MB")
        {
            ulong _totalsize = 0;
            // With an advanced layout, each raid group is sized separately and the results are
            // summed. Otherwise the aggregate's own disk type and count describe every disk.
            if (ar.AdvRGLayout)
            {
                if (ar == null)
                    return 0;

                string smallestsize = string.Empty;
                // An aggregate with no raid groups has no usable space.
                if (ar.GetRaidGroupRows().Length == 0) return 0;
                foreach (FilerDataSet.RaidGroupRow ragr in ar.GetRaidGroupRows())
                {
                    long diskrsize = 0;
                    long diskrsizea = 0;
                    int totaldisks = 0;
                    // Finds the smallest disk by raw GB and totals all disk counts in the group,
                    // and the whole group is then sized as if every disk were that model. A zero
                    // means no candidate yet, and ties keep the first row. Example: 10 disks of
                    // 1000 GB and 4 of 600 GB become 14 disks of the 600 GB model.
                    foreach (FilerDataSet.RaidGroupDisksRow rgr in ragr.GetRaidGroupDisksRows())
                    {
                        diskrsize = helperGetDiskRAWSize_GB(rgr.DiskSize, filerDS);
                        totaldisks = totaldisks + rgr.Disks;
                        if (diskrsizea == 0 || diskrsizea > diskrsize)
                        {
                            diskrsizea = diskrsize;
                            smallestsize = rgr.DiskSize;
                        }
                    }
                    // The aggregate SnapReserve is divided by 100 here, treating it as a
                    // percentage, unlike the fraction used for volume SnapReserve.
                    _totalsize += GaldaLor.Synergy.Data.SDI.DBHelper.CalculateDisksUsableSize(smallestsize, totaldisks, ragr.RGSize, ar.RAIDType, ar.SnapReserve / 100, ar.SyncMirrored, filerDS, unit);
                }
            }
            else
            {
                _totalsize = GaldaLor.Synergy.Data.SDI.DBHelper.CalculateDisksUsableSize(ar.DiskType, ar.Disks, ar.RGSize, ar.RAIDType, ar.SnapReserve / 100, ar.SyncMirrored, filerDS, unit);
            }
            return _totalsize;

        }

        /// <summary>
        /// Calculate aggr usable space based on aggrid
        /// </summary>
        /// <param name="aggrid"></param>
        /// <returns></returns>
        public object getAggrCapacityMBSize(int aggrid)
        {
            // Returns the aggregate's capacity in MB as a boxed long, with the counting rule
            // chosen by the controller's ONTAP version string.
            FilerDataSet.AggregateRow ar = filerDS.Aggregate.FindByAggregateID(aggrid);
            if (ar == null) return 0;
            dynamic onTapVer = ar.FilerRow.ONTAPVersion;
            long totalsize = 0;
            //get parity disks number
            int parityNumber = 0;
            string smallestsize = string.Empty;
            int totaldisks = 0;
            foreach (FilerDataSet.RaidGroupRow ragr in ar.GetRaidGroupRows())
            {
                totaldisks = 0;
                // The parity count depends only on the aggregate RAID type, so every group uses
                // the same value.
                parityNumber = ParityDisksPerRG(ar.RAIDType);
                long actualPhysicalSize = 0;
                long HighCapacitySize = 0;
                foreach (FilerDataSet.RaidGroupDisksRow rgr in ragr.GetRaidGroupDisksRows())
                {
                    // Tracks the smallest high physical capacity in MB and its disk model, along
                    // with the group's total disk count.
                    HighCapacitySize = helperGetHighCapacitySize_MB(rgr.DiskSize, filerDS);
                    totaldisks = totaldisks + rgr.Disks;
                    if (actualPhysicalSize == 0 || actualPhysicalSize > HighCapacitySize)
                    {
                        actualPhysicalSize = HighCapacitySize;
                        smallestsize = rgr.DiskSize;
                    }
                }
                if (smallestsize.Length > 0)
                {
                    long _d = helperGetDiskRAWSize_GB(smallestsize, filerDS);
                    long _d2 = helperGetDiskRightSize_MB(smallestsize, filerDS);

                    // Versions starting 7.0, 7.1 or 7.2 count every disk, parity included, at the
                    // smallest high physical size. Versions 7.3 and 8.x count only data disks at
                    // the smallest model's right size: a RAID-DP group of 16 disks with a right
                    // size of 500000 MB gives 14 × 500000 = 7000000 MB. Any other version adds
                    // nothing.
                    if (onTapVer.StartsWith("7.2") || onTapVer.StartsWith("7.1") || onTapVer.StartsWith("7.0"))
                    {
                        //all disks at the smallest high capacity size; in MB
                        totalsize = totalsize + totaldisks * actualPhysicalSize;
                    }
                    else if (onTapVer.StartsWith("7.3") || onTapVer.StartsWith("8."))
                    {
                        //data disks at right size; in MB
                        totalsize = totalsize + (totaldisks - parityNumber) * _d2;
                    }
                }
            }

            return totalsize;

        }

        #region getAggrSpace based on RAIDType, diskcount and disksize
        /// <summary>
        /// Uses an exact, case-sensitive match on the RAID type, and unknown types get 0 parity
        /// disks.
        /// </summary>
        public int ParityDisksPerRG(string RAIDType)
        {
            int result = 0;
            switch (RAIDType)
            {
                case "RAID-DP":
                    result = 2;
                    break;
                case "RAID4":
                    result = 1;
                    break;
                case "RAID0":
                    result = 0;
                    break;
            }
            return result;
        }
        /// <summary>
        /// The minimum group size is the parity count plus one data disk, and unknown types default
        /// to 1.
        /// </summary>
        public int MinDisksPerRG(string RAIDType)
        {
            int result = 1;
            switch (RAIDType)
            {
                case "RAID-DP":
                    result = 3;
                    break;
                case "RAID4":
                    result = 2;
                    break;
                case "RAID0":
                    result = 1;
                    break;
            }
            return result;
        }

        /// <summary>
        /// Looks the model up in the drive catalogue, not the dataset, and unknown models give 0.
        /// Dividing KiB by 1024 twice gives GiB, which Convert.ToInt32 rounds to an integer.
        /// </summary>
        public double GetRightSizeDisk_GB(string DiskSize)
        {
            DriveRow drive = SynergyDataManager.GetDiskDrive(DiskSize);
            if (drive == null)
            {
                return 0;
            }
            else
            {
                return Convert.ToInt32(drive.RightSizedCapacity_KiB / (decimal)1024 / (decimal)1024);
            }
        }


        /// <summary>
        /// Rounds the catalogue marketing capacity to a whole number, and unknown models give 0.
        /// </summary>
        public double GetMarketingSizeDisk_GB(string DiskSize)
        {
            DriveRow drive = SynergyDataManager.GetDiskDrive(DiskSize);
            if (drive == null)
            {
                return 0;
            }
            else
            {
                return Convert.ToInt32(drive.MarketingCapacity_GB);
            }
        }


        /// <summary>
        /// Models classified as LUN are looked up by name in the dataset's VSeriesLUN table and use
        /// its ONTAP size. All other models use the catalogue right-sized capacity, with KiB
        /// divided by 1024 to give MiB. Either path returns 0 when nothing matches.
        /// </summary>
        public int helperGetDiskRightSize_MB(string DiskSize, FilerDataSet filerDS)
        {
            bool isLUN = false;
            if (GetDiskType(DiskSize) == "LUN")
            { isLUN = true; }
            if (!isLUN) //If DiskTypeText.Text <> vLUN Then
            {//Let's get real disk size in gb from disk sizing data
                DriveRow drive = SynergyDataManager.GetDiskDrive(DiskSize);
                if (drive == null)
                    return 0;
                else
                    return Convert.ToInt32(drive.RightSizedCapacity_KiB / (decimal)1024);
            }
            else //vLUN
            {
                // Single quotes are doubled so the name stays a literal inside the Select filter
                // expression. When several rows match, the first one wins.
                FilerDataSet.VSeriesLUNRow[] clun = (FilerDataSet.VSeriesLUNRow[])filerDS.VSeriesLUN.Select("VSeriesLunName='" + DiskSize.Replace("'", "''") + "'");
                if (clun.Length > 0)
                {
                    return Convert.ToInt32(clun[0].VSeriesLunONTAPSize_MB);
                }
                else
                {
                    return 0;
                }
            }
        }

        /// <summary>
        /// Follows the right-size lookup but reads the catalogue's high physical capacity as Int64.
        /// V-Series LUNs return the same ONTAP size as on the right-size path.
        /// </summary>
        public Int64 helperGetHighCapacitySize_MB(string DiskSize, FilerDataSet filerDS)
        {
            bool isLUN = false;
            if (GetDiskType(DiskSize) == "LUN")
            { isLUN = true; }
            if (!isLUN) //If DiskTypeText.Text <> vLUN Then
            {//Let's get real disk size in gb from disk sizing data
                DriveRow drive = SynergyDataManager.GetDiskDrive(DiskSize);
                if (drive == null)
                    return 0;
                else
                    return Convert.ToInt64(drive.HighPhysCapacity_KiB / (decimal)1024);
            }
            else //vLUN
            {
                FilerDataSet.VSeriesLUNRow[] clun = (FilerDataSet.VSeriesLUNRow[])filerDS.VSeriesLUN.Select("VSeriesLunName='" + DiskSize.Replace("'", "''") + "'");
                if (clun.Length > 0)
                {
                    return clun[0].VSeriesLunONTAPSize_MB;
                }
                else
                {
                    return 0;
                }
            }
        }
        /// <summary>
        /// Classification uses a case-sensitive substring test. "ATA" is tested first, so any model
        /// containing it, a SATA name for example, is ATA; "FC" or "SAS" give FC; everything else
        /// is treated as a V-Series LUN name. A blank model gives an empty string, which the size
        /// helpers treat as a catalogue drive.
        /// </summary>
        public string GetDiskType(string diskModel)
        {
            if (diskModel.Trim().Length == 0) return string.Empty;
            string _dt = string.Empty;
            if (diskModel.Contains("ATA"))
                _dt = "ATA";
            else if (diskModel.Contains("FC") | diskModel.Contains("SAS"))
                _dt = "FC";
            else
                _dt = "LUN";
            return _dt;
        }


        #endregion

        #region Get AggrRawSpace

        /// <summary>
        /// Calculate aggr raw space based on aggrid
        /// </summary>
        /// <param name="aggrid"></param>
        /// <returns></returns>
        public object getAggrRawGBSize(int aggrid)
        {
            // An unknown ID passes a null row, which the row overload turns into 0. The result is
            // a boxed long.
            FilerDataSet.AggregateRow ar = filerDS.Aggregate.FindByAggregateID(aggrid);
            return getAggrRawGBSize(ar);
        }

        /// <summary>
        /// Raw size is the per-disk raw GB times the disk count: 12 disks of 2000 GB give 24000 GB.
        /// </summary>
        public long CalculateRAWGBSize(Int64 DiskCount, string DiskSize, FilerDataSet filerDS)
        {
            long _size = 0;
            _size = helperGetDiskRAWSize_GB(DiskSize, filerDS);
            return _size * DiskCount;
        }

        /// <summary>
        /// Catalogue drives use marketing GB. V-Series LUNs convert their ONTAP MB size with
        /// integer division, so 1536 MB becomes 1 GB.
        /// </summary>
        public long helperGetDiskRAWSize_GB(string DiskSize, FilerDataSet filerDS)
        {
            if (GetDiskType(DiskSize) != "LUN") //If DiskTypeText.Text <> vLUN Then
            {   //Let's get real disk size in gb from disk sizing data
                DriveRow drive = SynergyDataManager.GetDiskDrive(DiskSize);
                if (drive == null)
                    return 0;
                else
                    return Convert.ToInt64(drive.MarketingCapacity_GB);
            }
            else //vLUN
            {
                FilerDataSet.VSeriesLUNRow[] clun = (FilerDataSet.VSeriesLUNRow[])filerDS.VSeriesLUN.Select("VSeriesLunName='" + DiskSize.Replace("'", "''") + "'");
                if (clun.Length > 0)
                {
                    return clun[0].VSeriesLunONTAPSize_MB / 1024;
                }
                else
                {
                    return 0;
                }
            }
        }

        public long getAggrRawGBSize(FilerDataSet.AggregateRow ar)
        {
            long rawsize = 0;
            // Null rows give 0.
            if (ar != null)
            {
                // With an advanced layout, every disk row in every raid group adds its raw size,
                // doubled when the aggregate is SyncMirrored. Otherwise the aggregate's disk count
                // and type give the raw size directly.
                if (ar.AdvRGLayout)
                {
                    int mf = 1;
                    if (ar.SyncMirrored) mf = 2;
                    foreach (FilerDataSet.RaidGroupRow ragr in ar.GetRaidGroupRows())
                    {
                        foreach (FilerDataSet.RaidGroupDisksRow rgr in ragr.GetRaidGroupDisksRows())
                        {
                            rawsize = rawsize + CalculateRAWGBSize(rgr.Disks, rgr.DiskSize, filerDS) * mf;
                        }
                    }
                }
                else
                {
                    rawsize = CalculateRAWGBSize(ar.Disks, ar.DiskType, filerDS);
                }
            }
            return rawsize;

        }
        #endregion

        #region Get Aggr Used Space
        /// <summary>
        /// Get Used Space, MB unit
        /// </summary>
        /// <param name="aggrid"></param>
        /// <returns></returns>
        public double GetAggrUsedSpace_MB(int aggrid)
        {
            // Used space is the MB sum of the guaranteed space of the aggregate's volumes, so
            // volumes whose guarantee is set and is not "volume" add nothing.
            FilerDataSet.AggregateRow ar = filerDS.Aggregate.FindByAggregateID(aggrid);
            double usedsize = 0;
            //should return guarantee space only
            foreach (FilerDataSet.FlexVolRow vr in ar.GetFlexVolRows())
            {
                usedsize = usedsize + GetFlexvolGuaranteedSpace(vr, "MB");
            }
            return usedsize;
        }
        #endregion
    }
}
