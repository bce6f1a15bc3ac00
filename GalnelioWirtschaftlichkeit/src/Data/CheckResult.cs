using System;
using System.Collections;
using System.Windows.Forms;


namespace Galnelio.Wirtschaftlichkeit.Data
{
	/// <summary>
	/// Ergebniss der Prüfung.
	/// </summary>
	public class CheckResult
	{
		/// <summary>
		/// Holds CheckFault objects in the order they were added. Number and Type are read from
		/// each entry.
		/// </summary>
		private ArrayList faults;
		// Liste mit ICheckResultViews
    private ArrayList views;
    
    private bool extended;

		/// <summary>
		/// Anzahl Fehler.
		/// </summary>
		public int Count
		{
			get{return this.faults.Count;}
		}

		public CheckResult()
		{
			this.faults = new ArrayList();
			this.views = new ArrayList();
		}

		public void AddView(ICheckResultView view)
		{
			this.views.Add(view);
		}

		public void RemoveView(ICheckResultView view)
		{
			this.views.Remove(view);
		}

		/// <summary>
		/// Fehler hinzufügen.
		/// </summary>
		/// <param name="fault"></param>
		public void AddFault(CheckFault fault)
		{
			// Codes are kept unique here, and views are notified only when a fault is actually
			// added.
			if(!this.ContainsFault(fault.Number))
			{
				this.faults.Add(fault);
				NotifyViews();
			}
    }

		/// <summary>
		/// Enthält diese CheckResult einen Fehler mit diesem Number?
		/// </summary>
		/// <param name="faultNumber">Number des Fehler</param>
		/// <returns></returns>
		public bool ContainsFault(int faultNumber)
		{
			foreach(CheckFault fault in this.faults)
			{
				if(fault.Number==faultNumber)
				{
					return true;
				}
			}
			return false;
		}
		/// <summary>
		/// Fehler entfernen.
		/// </summary>
		/// <param name="faultNumber"></param>
		public void RemoveFault(int faultNumber)
		{
			for(int i=0;i<this.faults.Count;i++)
			{
				if(((CheckFault)this.faults[i]).Number == faultNumber)
				{
					this.faults.RemoveAt(i);
					break;
				}
			}
			// Views are notified even when no fault with that number was found.
			NotifyViews();
		}

		/// <summary>
		/// Fehler eines anderen Objekts hinzufügen.
		/// </summary>
		/// <param name="result"></param>
		public void AddResult(CheckResult result)
		{
			// Unlike AddFault, this skips the number check, so a code may end up in the list
			// twice; RemoveFault then takes out only the first match.
			this.faults.AddRange(result.faults);
			NotifyViews();
		}
		/// <summary>
		/// Alle Fehlerobjekte auslesen.
		/// </summary>
		/// <returns></returns>
		public IEnumerator GetFaults()
		{
			return this.faults.GetEnumerator();
		}
    /// <summary>
    /// Gibt einzelnes, hoffentlich existierendes Fehlerobjekt zurück.
    /// </summary>
    /// <param name="num"></param>
    /// <returns></returns>
    public CheckFault GetFault(int num) {
      // An index at or past the end gives null, but a negative index throws.
      if (num  < this.faults.Count)
        return (CheckFault)this.faults[num];
      else
        return null;
    }

    public bool Extended
    {
      get { return extended; }
      set { extended= value;}
    }
    /// <summary>
    /// Gibt es einen Fehler?
    /// </summary>
    /// <returns></returns>
    public bool HasErrors()
    {
      foreach(CheckFault fault in this.faults)
      {
        // Only Error counts as an error; findings of any other type never make this true.
        if(fault.Type==CheckFaultType.Error)
          return true;
      }
      return false;
    }

		/// <summary>
		/// Informiert Views.
		/// </summary>
		public void NotifyViews()
		{
			foreach(ICheckResultView view in this.views)
			{
				// A view that adds or removes views inside this callback makes the loop throw.
				view.CheckResultChanged(this);
			}
		}

    public void PrintFaults()
    {
       IEnumerator enumerator = this.faults.GetEnumerator();
      do { 
     
      } while(enumerator.MoveNext());
    }

	}
}
