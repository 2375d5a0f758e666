# DendroTools: Compute Adjusted Latewood.
# Adjusted latewood is latewood with its dependence on earlywood removed: the residuals of the
# regression of latewood (LW) on earlywood (EW).
# RegressionType 1: ordinary least squares line and Pearson correlation.
# RegressionType 2: a distribution-free (Theil-Sen) line and Kendall's rank correlation.
# Reads AdjustedLW_RData.txt (Year, EW, LW); writes AdjustedLW_ROut.txt: two header lines, the
# correlation, its two-sided p-value, a column header, then one "year<TAB>adjusted" line per row.
# Dendro Tools replaces line 10 with the regression type chosen on the form.
#
RegressionType<-1
dat<-read.table("AdjustedLW_RData.txt",header=TRUE,sep="\t",check.names=FALSE,quote="",comment.char="")
ew<-dat[,2]
lw<-dat[,3]
if (RegressionType==1) {
  fit<-lm(lw~ew)
  intercept<-coef(fit)[1]
  slope<-coef(fit)[2]
  ct<-cor.test(ew,lw,method="pearson")
} else {
  slopes<-outer(lw,lw,"-")/outer(ew,ew,"-")
  slope<-median(slopes[upper.tri(slopes)&is.finite(slopes)])
  intercept<-median(lw-slope*ew)
  ct<-suppressWarnings(cor.test(ew,lw,method="kendall"))
}
adjusted<-lw-(intercept+slope*ew)
out<-file("AdjustedLW_ROut.txt","w")
writeLines(c("Adjusted Latewood","Correlation, p-value"),out)
cat(ct$estimate,ct$p.value,sep="\n",file=out)
writeLines("Year\tAdjusted Latewood",out)
write.table(data.frame(dat[,1],round(adjusted,6)),out,sep="\t",quote=FALSE,row.names=FALSE,col.names=FALSE)
close(out)
