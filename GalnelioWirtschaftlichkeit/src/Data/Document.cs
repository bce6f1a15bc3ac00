using System;
using System.Collections;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    /// <summary>
    /// Document wrapper class.
    /// </summary>
    public abstract class Document : DocData
    {
        protected Document()
        {
            controls = new ArrayList();
        }

        /// <summary>
        /// Writes the document to file.
        /// </summary>
        public abstract void WriteToFile();

        /// <summary>
        /// Reads the document from file.
        /// </summary>
        public abstract void ReadFromFile(string fileName);

        /// <summary>
        /// Gets the number of controls in list.
        /// </summary>
        public int ControlCount
        {
            get { return controls.Count; }
        }

        /// <summary>
        /// Gets the value that indicates if control updates are disabled.
        /// </summary>
        protected bool LockRefresh
        {
            get { return lockRefresh; }
        }

        /// <summary>
        /// Sets or releases the lock on the control notification process.
        /// </summary>
        public virtual bool RefreshLock(bool enable, DocData data)
        {
            // document lock requested?
            if (enable == true)
            {
                // is the lock currently disabled?
                if (lockRefresh == false)
                {
                    // lock the document change events
                    lockRefresh = true;

                    // remember the initiator object
                    lockData = data;

                    // signal we processed the change 
                    return true;
                }

                // the document is already locked
                return false;
            }

            // check the document lock modification
            if (lockRefresh == true)
            {
                // is this a local change that we can enable again?
                if (lockData == data)
                {
                    // enable document change events
                    lockRefresh = false;

                    // forget the initiator object
                    lockData = null;

                    // update the document controls
                    RefreshControls(data);

                    // signal that we updated the document controls
                    return true;
                }

                // the lock has not been set by this initiator
                return false;
            }

            // the document is not locked
            return false;
        }

        /// <summary>
        /// Occurs when the document has changed.
        /// </summary>
        public virtual bool DocumentChanged(DocData data)
        {
            // Returns false both when locked and never otherwise, since RefreshControls returns
            // true once the lock is clear.
            return !lockRefresh ? RefreshControls(data) : false;
        }

        /// <summary>
        /// Adds a control to the controls array list.
        /// </summary>
        public bool AddControl(IDocDataChange docDataChange)
        {
            // With no list, nothing can be added and the call returns false.
            if (controls == null)
            {
                return false;
            }

            // Each view is kept at most once, so a view added twice is notified once per change
            // and one RemoveControl detaches it.
            if (!ContainsControl(docDataChange))
            {
                controls.Add(docDataChange);

                return true;
            }

            return false;
        }

        /// <summary>
        /// Determines whether the control is in the controls array list.
        /// </summary>
        public bool ContainsControl(IDocDataChange docDataChange)
        {
            // A missing list counts as containing nothing, so RemoveControl then returns false.
            return controls != null && controls.Contains(docDataChange);
        }

        /// <summary>
        /// Removes a control from the controls array list.
        /// </summary>
        public bool RemoveControl(IDocDataChange docDataChange)
        {
            if(ContainsControl(docDataChange))
            {
                controls.Remove(docDataChange);

                return true;
            }

            return false;
        }

        /// <summary>
        /// Refreshes the controls with a data object in this document.
        /// </summary>
        public bool RefreshControls(DocData data)
        {
            // A refresh requested while locked is dropped, not deferred.
            if (lockRefresh == true)
            {
                return false;
            }

            // The document notifies itself before its views, so it sees the change first; this
            // base version does nothing and always returns true.
            DocDataChanged(this, data);

            // Views are notified in the order they were added.
            foreach (IDocDataChange control in controls)
            {
                control.DocDataChanged(this, data);
            }

            return true;
        }

        /// <summary>
        /// Informs the doc data class about document data change event.
        /// </summary>
        public bool DocDataChanged(Document doc, DocData data)
        {
            return true;
        }

        /// <summary>
        /// While set, RefreshControls and DocumentChanged return false and no view is told; changes
        /// made meanwhile are not queued, and views get one refresh only when the locking object
        /// releases the lock.
        /// </summary>
        private bool lockRefresh;

        /// <summary>
        /// Only the object stored here can release the lock; a release with any other object
        /// returns false and leaves the lock in place.
        /// </summary>
        private DocData lockData;

        private ArrayList controls;
    }


}
