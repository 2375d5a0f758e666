# DendroTools Settings: checks that the R packages Dendro Tools uses are installed, and installs
# those that are missing.  Writes Packages_ROut.txt: two header lines, then for dplR, lmtest and
# psych in turn 1 where this run installed the package, else 0.
packages<-c("dplR","lmtest","psych")
installed<-sapply(packages,function(package) {
  if (requireNamespace(package,quietly=TRUE)) return(0)
  try(install.packages(package,repos="http://cloud.r-project.org"),silent=TRUE)
  as.integer(requireNamespace(package,quietly=TRUE))
})
writeLines(c("Packages installed by this run",paste(packages,collapse=" "),installed),"Packages_ROut.txt")
