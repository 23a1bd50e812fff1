namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>The State values of a job (MaterialList) and its details.</summary>
	public enum JobStatus { UNDEFINED, Init, NotAccepted, Design, Melting, InProgress, Open, Batch, Cut, Complete, PartialBatched, Batched, Released, OPTIMIZED, COMPLETED }

	/// <summary>The kind of node that XmlToDatabase imports under.</summary>
	public enum NodeType { Site, Job }

	/// <summary>The ProductStatusID values of a TJProduct.</summary>
	public enum ProductStatus : byte { Active = 1 }

	public interface IJoinPath { }
}
