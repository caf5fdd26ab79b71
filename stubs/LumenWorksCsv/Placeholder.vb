' Stand-in: see README.md.
Friend Module Placeholder
End Module
