/*
 * Camera properties are read and written by turning a caller's id into a colon-joined path, then
 * appending a range, switch or button interface id. VCDSimpleModule asks the property tree for
 * that interface and throws if it is absent, so its callers never receive null. VCDSimpleProperty
 * wraps one tree and sends every read and write through those lookups, so each access searches the
 * tree again. Range values are exposed in steps of Delta rather than raw units. Only the
 * availability checks turn a failed lookup into false instead of an exception.
 */
namespace BRARERIX.Imaging.VCDHelpers
{
    using System;
    using System.Diagnostics;
    using System.Windows.Forms;
    using BRARERIX.Imaging;

    public class VCDSimpleModule
    {
        /// <summary>
        /// White balance channels, GPIO in and out, and strobe delay and duration are elements
        /// under a parent id, so their path is parent:element. Any other id is taken as a top-level
        /// item whose Value element holds the range. For example, VCDID_Gain becomes
        /// VCDID_Gain:VCDElement_Value:VCDInterface_Range.
        /// </summary>
        public static ICImagingControl3.VCDRangeProperty fetchCheckedRangeItf(string ItemId, ICImagingControl3.VCDPropertyItems props)
        {
            ICImagingControl3.VCDRangeProperty rp;
            string findId;

            if (ItemId.Equals(VCDIDs.VCDElement_WhiteBalanceBlue))
                findId = VCDIDs.VCDID_WhiteBalance + ":" + VCDIDs.VCDElement_WhiteBalanceBlue;
            else if (ItemId.Equals(VCDIDs.VCDElement_WhiteBalanceRed))
                findId = VCDIDs.VCDID_WhiteBalance + ":" + VCDIDs.VCDElement_WhiteBalanceRed;
            else if (ItemId.Equals(VCDIDs.VCDElement_GPIOIn))
                findId = VCDIDs.VCDID_GPIO + ":" + VCDIDs.VCDElement_GPIOIn ;
            else if (ItemId.Equals(VCDIDs.VCDElement_GPIOOut))
                findId = VCDIDs.VCDID_GPIO + ":" + VCDIDs.VCDElement_GPIOOut ;
            else if (ItemId.Equals(VCDIDs.VCDElement_StrobeDelay))
                findId = VCDIDs.VCDID_Strobe + ":" + VCDIDs.VCDElement_StrobeDelay;
            else if (ItemId.Equals(VCDIDs.VCDElement_StrobeDuration))
                findId = VCDIDs.VCDID_Strobe + ":" + VCDIDs.VCDElement_StrobeDuration;
            else
                findId = ItemId + ":" + VCDIDs.VCDElement_Value;
            findId += ":" + VCDIDs.VCDInterface_Range;
            rp = (ICImagingControl3.VCDRangeProperty)props.FindInterface(findId);
            // The message carries the full searched path, which shows which branch above built it.
            if (rp == null)
                throw new System.Exception("VCDSimpleProperty: Range Property " + findId + " not found");

            return rp;
        }

        /// <summary>
        /// Both white balance channels map to the one Auto switch under white balance, so switching
        /// automation for blue also affects red. The strobe id itself maps to its Value element as
        /// a switch, while other ids use their own Auto element.
        /// </summary>
        public static ICImagingControl3.VCDSwitchProperty fetchCheckedAutoItf(string ItemId, ICImagingControl3.VCDPropertyItems props)
        {
            string findId;
            if (ItemId.Equals(VCDIDs.VCDElement_WhiteBalanceBlue) || ItemId.Equals(VCDIDs.VCDElement_WhiteBalanceRed))
                findId = VCDIDs.VCDID_WhiteBalance + ":" + VCDIDs.VCDElement_Auto ;
            else if (ItemId.Equals(VCDIDs.VCDElement_StrobePolarity))
                findId = VCDIDs.VCDID_Strobe + ":" + VCDIDs.VCDElement_StrobePolarity ;
            else if (ItemId.Equals(VCDIDs.VCDID_Strobe))
                findId = VCDIDs.VCDID_Strobe + ":" + VCDIDs.VCDElement_Value;
            else
                findId = ItemId + ":" + VCDIDs.VCDElement_Auto ;
            findId += ":" + VCDIDs.VCDInterface_Switch;
            ICImagingControl3.VCDSwitchProperty rp = (ICImagingControl3.VCDSwitchProperty)props.FindInterface(findId);
            if (rp == null)
                throw new System.Exception("VCDSimpleProperty: Auto Property " + findId + " not found");

            return rp;
        }

        /// <summary>
        /// Both white balance channels share one OnePush button, while GPIO read and write are
        /// buttons under the GPIO id.
        /// </summary>
        public static ICImagingControl3.VCDButtonProperty fetchCheckedOnePushItf( string ItemId, ICImagingControl3.VCDPropertyItems props)
        {
            string findId;

            if (ItemId.Equals(VCDIDs.VCDElement_WhiteBalanceBlue) || ItemId.Equals(VCDIDs.VCDElement_WhiteBalanceRed))
                findId = VCDIDs.VCDID_WhiteBalance + ":"  + VCDIDs.VCDElement_OnePush ;
            else if (ItemId.Equals(VCDIDs.VCDElement_GPIORead))
                findId = VCDIDs.VCDID_GPIO + ":"  + VCDIDs.VCDElement_GPIORead ;
            else if (ItemId.Equals(VCDIDs.VCDElement_GPIOWrite))
                findId = VCDIDs.VCDID_GPIO + ":"  + VCDIDs.VCDElement_GPIOWrite ;
            else
                findId = ItemId + ":"  + VCDIDs.VCDElement_OnePush ;
            findId += ":" + VCDIDs.VCDInterface_Button;
            ICImagingControl3.VCDButtonProperty rp = (ICImagingControl3.VCDButtonProperty)props.FindInterface(findId);
            if (rp == null)
                throw new System.Exception("VCDSimpleProperty: One Push Property " + findId + " not found");

            return rp;
        }

		/// <summary>
		/// Builds a new wrapper over the given tree without checking it, so a bad tree only shows
		/// up at the first lookup.
		/// </summary>
		public static VCDSimpleProperty GetSimplePropertyContainer( ICImagingControl3.VCDPropertyItems props)
        {
			return new VCDSimpleProperty( props );
        }
    }

    public class VCDSimpleProperty
    {
        /// <summary>
        /// The tree that every lookup in this class and its accessors searches. It is set once, in
        /// the constructor.
        /// </summary>
        ICImagingControl3.VCDPropertyItems internalTree;

		/// <summary>
		/// Indexer object that keeps only its parent, so it can reach the parent's tree on each get
		/// or set.
		/// </summary>
		public class RangeAccess
		{
			VCDSimpleProperty parent;
			internal RangeAccess( VCDSimpleProperty sp ) 
			{ 
				parent = sp ;
			}

			public int this[string id]
			{
				set
				{
					ICImagingControl3.VCDRangeProperty rp = VCDSimpleModule.fetchCheckedRangeItf( id, parent.internalTree );
					// The value is taken in steps. With a Delta of 2, setting 50 writes 100 to the
					// device.
					rp.Value = rp.Delta * value ;
				}

				get
				{
					ICImagingControl3.VCDRangeProperty rp = VCDSimpleModule.fetchCheckedRangeItf( id, parent.internalTree );
					// Integer division truncates, so a raw value of 101 with a Delta of 2 reads
					// back as 50.
					return rp.Value / rp.Delta ;
				}
			}
		}

		public RangeAccess RangeValue
		{
			get 
			{
				return new RangeAccess( this ) ;
			}
		}


		public class AutoAccess
		{
			VCDSimpleProperty parent;
			internal AutoAccess( VCDSimpleProperty sp ) 
			{ 
				parent = sp ;
			}

			public bool this[string id]
			{
				set
				{
					ICImagingControl3.VCDSwitchProperty rp = VCDSimpleModule.fetchCheckedAutoItf( id, parent.internalTree );
					rp.Switch = value ;
				}

				get
				{
					ICImagingControl3.VCDSwitchProperty rp = VCDSimpleModule.fetchCheckedAutoItf( id, parent.internalTree );
					return rp.Switch ;
				}
			}
		}

		public AutoAccess Automation
		{
			get 
			{
				return new AutoAccess( this ) ;
			}
		}
        /// <summary>
        /// Returns the same accessor type as Automation, so both names reach the same switch for
        /// any given id.
        /// </summary>
        public AutoAccess Switch
        {
            get
            {
                return new AutoAccess(this);
            }
        }

        public VCDSimpleProperty(ICImagingControl3.VCDPropertyItems Tree)
        {
            internalTree = Tree;
        }

        /// <summary>
        /// A missing switch makes the lookup throw, and the catch turns that into false. A switch
        /// that is found reports its own Available flag.
        /// </summary>
        public bool AutoAvailable(string id)
        {
			try
			{
				ICImagingControl3.VCDSwitchProperty rp = VCDSimpleModule.fetchCheckedAutoItf( id, internalTree ) ;
				return rp.Available ;
			}
			catch( Exception )
			{
				return false;
			}

        }

        public bool SwitchAvailable(string id)
        {
            return AutoAvailable(id);
        }

        /// <summary>
        /// Searches items with FindItem rather than interfaces, so no interface suffix is added.
        /// Only the two white balance channel ids are rewritten to a parent:element path, and every
        /// other id is searched exactly as given.
        /// </summary>
        public bool Available(string id)
        {
			try
			{
                if ( id == VCDIDs.VCDElement_WhiteBalanceBlue )
					id = VCDIDs.VCDID_WhiteBalance + ":" + VCDIDs.VCDElement_WhiteBalanceBlue ;
				else
					if ( id == VCDIDs.VCDElement_WhiteBalanceRed )
						id = VCDIDs.VCDID_WhiteBalance + ":" + VCDIDs.VCDElement_WhiteBalanceRed ;
				
				ICImagingControl3.VCDPropertyItem i = internalTree.FindItem(id);
                return (i != null);
			}
			catch( Exception )
			{
				return false;
			}

        }

        /// <summary>
        /// Throws if no button is found, because this method does not catch the lookup's exception.
        /// </summary>
        public void OnePush(string id)
        {
            ICImagingControl3.VCDButtonProperty rp = VCDSimpleModule.fetchCheckedOnePushItf(id, internalTree);
            rp.Push();
        }

        /// <summary>
        /// RangeMin, RangeMax and DefaultValue divide by Delta in the same way as the indexer, so
        /// their results are on the same step scale. With a RangeMax of 200 and a Delta of 4,
        /// RangeMax returns 50.
        /// </summary>
        public int RangeMin(string id)
        {
            ICImagingControl3.VCDRangeProperty rp = VCDSimpleModule.fetchCheckedRangeItf(id, internalTree);
            return rp.RangeMin / rp.Delta;
        }
 
        public int RangeMax(string id)
        {
            ICImagingControl3.VCDRangeProperty rp = VCDSimpleModule.fetchCheckedRangeItf(id, internalTree);
            return rp.RangeMax / rp.Delta;
        }

        public int DefaultValue(string id)
        {
            ICImagingControl3.VCDRangeProperty rp = VCDSimpleModule.fetchCheckedRangeItf(id, internalTree);
            return rp.Default / rp.Delta;
        }

        /// <summary>
        /// Returns the raw step size, without dividing. A caller multiplies a step count by this to
        /// get raw device units.
        /// </summary>
        public int Delta(string id)
        {
            ICImagingControl3.VCDRangeProperty rp = VCDSimpleModule.fetchCheckedRangeItf(id, internalTree);
            return rp.Delta;
        }

    }



}
