using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Attachment agent handler definitions
	/// </summary>
	internal class AttachmentAgentRegistry : IAttachmentAgentProvider
	{
		/// <summary>
		/// List of attachment agents
		/// </summary>
		private readonly System.Collections.Generic.List<AttachmentAgent> agents;

		/// <summary>
		/// Creates the registry from the given agents
		/// </summary>
		public AttachmentAgentRegistry(params AttachmentAgent[] agents)
		{
			this.agents = new System.Collections.Generic.List<AttachmentAgent>();
			ArrayExtensions.Append<AttachmentAgent>(this.agents, agents);
		}

		///<summary>
		///Query attachment agent
		///</summary>
		///<param name="type">attachment item type</param>
		///<param name="model">attachment model instance</param>
		public IAttachmentAgent _queryAttachmentAgent(string type, IInterfaceQueryable model)
		{
			foreach (var agent in this.agents)
			{
				if (agent._type() == type && agent._filter(model))
				{
					return agent;
				}
			}
			return null;
		}

		/// <summary>
		/// Returns all attachment agents
		/// </summary>
		public List<AttachmentAgent> _attachmentAgents()
		{
			return this.agents;
		}
	}
}
