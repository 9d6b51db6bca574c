/*
 * Wraps an AttachmentAgentRegistry: the constructor adds the given proxy to every non-null agent
 * the registry lists, skipping this when the proxy is null, and _queryAttachmentAgent forwards
 * each lookup to the registry, returning null when no registry was given.
 */
using System . Collections . Generic ;

namespace GrapeCity . ActiveReports . Core . ReportItems . Chart . Legend
{
    class AttachmentAgentProxy : IAttachmentAgentProvider
    {
        readonly AttachmentAgentRegistry registry ;
        public AttachmentAgentProxy ( AttachmentAgentRegistry agentRegistry , IInterfaceQueryable proxy ) { registry = agentRegistry ; if ( proxy != null ) { foreach ( var agent in registry . _attachmentAgents ( ) ) { if ( agent != null ) { agent . _addProxy ( proxy ) ; } } } }
        public IAttachmentAgent _queryAttachmentAgent ( string type , IInterfaceQueryable target ) { if ( registry != null ) { return registry . _queryAttachmentAgent ( type , target ) ; } return null ; }
    }
}
