''' <summary>
''' Holds shared phone-interface and resource instances, created once when the class is first used.
''' </summary>
Public Class MyPCSuite
  Public Shared MyPhone As New selmevio.iPhone.iPhoneInterface
  Public Shared MyResource As Resource = Resource.GetInstance()
  Public Shared MyResourceDLL As ResourceDll.ResourceDll = ResourceDll.ResourceDll.GetInstance()
 
End Class
