namespace Galnelio.Wirtschaftlichkeit.Data
{
	public partial class Project
	{
	}
}
