# DendroTools: Principal Components Analysis, also run by Regression Modeling for principal
# components regression (pcr<-1).
# Principal components of the correlation matrix of PCA_RData.txt (a header of the variable
# names, then one row per year from startyear), all components kept.  Writes PCA_ROutEigen.txt
# (eigenvalue, proportion and cumulative proportion of variance per component),
# PCA_ROutLoadings.txt (the eigenvectors) and PCA_ROutScores.txt (the scores by year).  With
# pcr==1 the scores are computed for every year of PCA_RDataAll.txt, from startyearall, with
# the calibration fit, and -99 where a predictor is missing.
# Dendro Tools replaces lines 11 to 14 (line 10 is kept by Regression Modeling and dropped by PCA).
# Lines 11 to 14 hold the first year of all data, the fit's years and the regression switch.
startyearall<-1951
startyear<-1951
endyear<-1962
pcr<-0
read<-function(name) read.table(name,header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
dat<-read("PCA_RData.txt")
fit<-prcomp(dat,scale.=TRUE)
pcs<-paste0("PC",seq_len(ncol(fit$x)))
eigen<-fit$sdev^2
out<-function(name,header,rows,values) {
  writeLines(paste(header,collapse="\t"),name)
  write.table(data.frame(rows,values),name,sep="\t",quote=FALSE,row.names=FALSE,col.names=FALSE,append=TRUE)
}
out("PCA_ROutEigen.txt",c("Eigen","PropVar","CumVar"),pcs,round(cbind(eigen,eigen/sum(eigen),cumsum(eigen)/sum(eigen)),4))
out("PCA_ROutLoadings.txt",pcs,names(dat),round(fit$rotation,4))
if (pcr==1) {
  all<-read("PCA_RDataAll.txt")
  missing<-apply(all==-99,1,any)
  all[all==-99]<-0
  scores<-predict(fit,all)
  scores[missing,]<--99
  out("PCA_ROutScores.txt",pcs,startyearall+seq_len(nrow(all))-1,round(scores,6))
} else {
  out("PCA_ROutScores.txt",pcs,startyear+seq_len(nrow(dat))-1,round(fit$x,6))
}
