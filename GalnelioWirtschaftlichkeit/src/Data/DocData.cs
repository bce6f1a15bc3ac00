using System;
using Galnelio.Wirtschaftlichkeit.datacontracts;
using System.Xml;
using Galnelio.Wirtschaftlichkeit.models;

namespace Galnelio.Wirtschaftlichkeit.Data
{
    public abstract class DocData
    {
        private DocData parent;

        public abstract bool IsModified { get; }

        public DocData Parent
        {
            get { return parent; }
        }

        /// <summary>
        /// Walks up the parent chain to the root; only a root that is itself a Document ends the
        /// walk, otherwise it throws.
        /// </summary>
        public Document Doc
        {
            get
            {
                if (parent == null)
                {
                    // The cast goes through object first so the type test is allowed from this
                    // abstract base class.
                    if (this is Document)
                    {
                        return (Document)(object)this;
                    }
                    throw new global::System.Exception("DocData ohne Document");
                }
                return parent.Doc;
            }
        }

        /// <summary>
        /// Passing null makes this object a root, which is valid only if it is a Document.
        /// </summary>
        public DocData(DocData parent)
        {
            this.parent = parent;
        }

        protected DocData()
            : this(null)
        {
        }

        /// <summary>
        /// Change notices go to the owning Document, so this throws when no Document is found up
        /// the chain.
        /// </summary>
        protected virtual bool DataChanged()
        {
            return Doc.DocumentChanged(this);
        }

        public abstract void Write(XmlWriter p_Writer);

        public abstract void Read(XmlReader reader);

        /// <summary>
        /// The element name of this part's section in the project file (XmlTag); the parts that
        /// are written only inside another part have none.
        /// </summary>
        protected virtual string SectionTag
        {
            get { return null; }
        }

        /// <summary>
        /// Writes this part as one section of the project file (Project.WriteToFile).
        /// </summary>
        public void WriteOut(XmlWriter p_Writer)
        {
            p_Writer.WriteStartElement(SectionTag);
            Write(p_Writer);
            p_Writer.WriteEndElement();
        }

        /// <summary>
        /// Reads a section of the project file up to its end element; the start element is read
        /// here unless the caller has read it.
        /// </summary>
        public void ReadStart(XmlReader reader)
        {
            if (reader.IsStartElement(SectionTag))
                reader.ReadStartElement(SectionTag);
            Read(reader);
        }
    }
}
