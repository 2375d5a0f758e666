# DendroTools: Correlation Matrices.
# Reads CorrMatrix_RData.txt (a header of the variable names, then one row per year; -99 is
# missing) and writes CorrMatrix_ROut.txt: two header lines, then six blocks, each a header of the
# names and one "name<TAB>values" row per variable: Pearson r, Pearson p, Spearman rho, Spearman p,
# Kendall tau, Kendall p (two-sided, pairwise complete years).
dat<-read.table("CorrMatrix_RData.txt",header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
dat[dat==-99]<-NA
k<-ncol(dat)
out<-file("CorrMatrix_ROut.txt","w")
writeLines(c("Correlation Matrices",""),out)
for (method in c("pearson","spearman","kendall")) {
  r<-diag(k)
  p<-matrix(0,k,k)
  for (i in 1:k) for (j in 1:k) if (i!=j) {
    test<-suppressWarnings(cor.test(dat[,i],dat[,j],method=method))
    r[i,j]<-test$estimate
    p[i,j]<-test$p.value
  }
  for (m in list(round(r,4),round(p,4))) {
    writeLines(paste(names(dat),collapse="\t"),out)
    write.table(data.frame(names(dat),m,check.names=FALSE),out,sep="\t",quote=FALSE,row.names=FALSE,col.names=FALSE)
  }
}
close(out)
