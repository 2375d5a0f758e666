# DendroTools: Principal Components Analysis with varimax rotation.
# The first comps principal components of the correlation matrix of PCA_RData.txt (a header of
# the variable names, then one row per year from startyear), their loadings (eigenvectors times
# the square roots of the eigenvalues) rotated by stats::varimax, and standardized rotated
# scores.  PCA_ROutEigen.txt holds the "SS loadings", "Proportion Var" and "Cumulative Var"
# lines that Dendro Tools scans, one space between values; the first line holds the square roots
# of the variances the rotated components explain, which Dendro Tools squares.
# Writes PCA_ROutLoadings.txt and PCA_ROutScores.txt as PCA.R does.
# Dendro Tools replaces lines 10 to 12 with the years and the number of components.
startyear<-1951
endyear<-1962
comps<-2
dat<-read.table("PCA_RData.txt",header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
fit<-prcomp(dat,scale.=TRUE)
pcs<-paste0("PC",seq_len(comps))
rotation<-varimax(fit$rotation[,1:comps,drop=FALSE]%*%diag(fit$sdev[1:comps],comps),normalize=FALSE)
loadings<-unclass(rotation$loadings)
scores<-fit$x[,1:comps,drop=FALSE]%*%diag(1/fit$sdev[1:comps],comps)%*%rotation$rotmat
variance<-colSums(loadings^2)
line<-function(label,values) paste(c(label,format(values,digits=6,trim=TRUE)),collapse=" ")
writeLines(c(line("SS loadings          ",sqrt(variance)),line("Proportion Var       ",variance/ncol(dat)),line("Cumulative Var       ",cumsum(variance)/ncol(dat))),"PCA_ROutEigen.txt")
out<-function(name,rows,values) {
  writeLines(paste(pcs,collapse="\t"),name)
  write.table(data.frame(rows,round(values,6)),name,sep="\t",quote=FALSE,row.names=FALSE,col.names=FALSE,append=TRUE)
}
out("PCA_ROutLoadings.txt",names(dat),loadings)
out("PCA_ROutScores.txt",startyear+seq_len(nrow(dat))-1,scores)
