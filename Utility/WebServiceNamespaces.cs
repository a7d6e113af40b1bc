// The web-service client namespaces that EnterpriseMonitor's Form2.cs imports. No type of theirs is
// used anywhere, so each holds only a placeholder that lets the namespace exist.
namespace Utility.DataRangeService { public static class NamespacePlaceholder { } }
namespace Utility.KeyRingService { public static class NamespacePlaceholder { } }
namespace Utility.KnowledgebaseService { public static class NamespacePlaceholder { } }
namespace Utility.ResultInfoService { public static class NamespacePlaceholder { } }
namespace Utility.ServerManagementService { public static class NamespacePlaceholder { } }
namespace Utility.StormLogService { public static class NamespacePlaceholder { } }
namespace Utility.StormAPIService { public static class NamespacePlaceholder { } }
namespace Utility.SystemLogService { public static class NamespacePlaceholder { } }
