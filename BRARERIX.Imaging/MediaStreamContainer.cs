/*
 * Wraps a container object from the ICImagingControl3 layer and reads its name, identifier, custom
 * codec flag and preferred extension from it on every access. Equality and hashing are delegated
 * to the wrapped object, so two wrappers around the same inner container compare equal and hash
 * alike.
 */
using System;

namespace BRARERIX.Imaging
{
    /// <summary>
    /// This class represents a MediaStream Container, that is needed by the Install/Remove functions for MediaStream Containers
    /// </summary>
    /// <seealso cref="ICImagingControl.InstallMediaStreamContainer"/>
    /// <seealso cref="ICImagingControl.IsMediaStreamContainerInstalled"/>
    /// <seealso cref="ICImagingControl.RemoveMediaStreamContainer"/>
    /// <seealso cref="ICImagingControl.MediaStreamContainers"/>
    public class MediaStreamContainer
    {
		//
		// Used internally.
		//
		internal ICImagingControl3.MediaStreamContainer m_Container;

		internal MediaStreamContainer(ICImagingControl3.MediaStreamContainer container)
		{
			m_Container = container;
		}

		public static bool operator ==(MediaStreamContainer left, MediaStreamContainer right)
		{
			// The same reference, including both being null, is equal; otherwise a single null
			// makes the pair unequal, and only non-null pairs reach the comparison of wrapped
			// containers.
			if(Object.ReferenceEquals(left, right))
				return true;

			if(Object.ReferenceEquals(left, null) || Object.ReferenceEquals(right, null))
				return false;

			return left.m_Container == right.m_Container;
		}

		public static bool operator !=(MediaStreamContainer left, MediaStreamContainer right)
		{
			return !(left == right);
		}

		/// <summary>
		/// This overrides the default Equals comparisons.
		/// </summary>
		public override bool Equals(object obj)
		{
			MediaStreamContainer casted =  obj as MediaStreamContainer;

			// The as cast yields null both for null and for objects of another type, so either
			// gives false.
			if(casted == null)
				return false;

			return this.m_Container == casted.m_Container;
		}

		/// <summary>
		/// Get the HashCode.
		/// </summary>
		public override int GetHashCode()
		{
			return this.m_Container.GetHashCode();
		}

		/// <summary>
		/// Overrides the default ToString method to return the Name.
		/// </summary>
		public override string ToString()
		{
			return this.Name;
		}

		/// <summary>
		/// Returns the Name of the MediaStreamContainer.
		/// </summary>
		public string Name
        {
			get
			{
			return this.m_Container.Name;
			}
        }
    
		/// <summary>
		/// Returns the ID of the MediaStreamContainer.
		/// </summary>
		public Guid ID
		{
			get
			{
				// The inner ID is passed to the Guid constructor on each read, so a fresh Guid
				// value is built every time.
				return new System.Guid(this.m_Container.ID);
			}
		}

		/// <summary>
		/// Indicates if the media stream container supports custom codec settings.
		/// </summary>
		public bool IsCustomCodecSupported
		{
			get
			{
				return this.m_Container.CustomCodecSupported;
			}
		}

		/// <summary>
		/// Preferred file extension of the media stream container.
		/// </summary>
		public string PreferredFileExtension
		{
			get
			{
				return this.m_Container.PreferredFileExtension;
			}
		}
    }
}
